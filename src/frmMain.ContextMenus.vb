' Handles the right-click menus of the visual display: background image and colour, hubs, hub
' icons, connections and drawn graphics. Each handler works on activeDisplay and reads the current
' selection from its selectedItem and selectedType. Hub handlers change BoxArrowHubData entries
' from myHubs. Graphic handlers transform the GraphicsPath in DrawnGraphics in place.
' Drawing-order handlers edit the paired drawingOrderItem and drawingOrderType lists. Most
' handlers then repaint with Refresh or Invalidate and report the change through signalUnsaved for
' the selected visualWindow tab, and each item menu's Closing handler hands the display back to
' backgroundMenuStrip.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for an image file, confirms the replacement, then installs a copy of the loaded bitmap
    ''' as the display's background. Cancelling either the file dialog or the confirmation leaves
    ''' the background and the unsaved state as they were.
    ''' </summary>
    Private Sub SetBgroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetBgroundImage.Click
        ' (Re)Set the background image for the current visual window
        Dim result As Microsoft.VisualBasic.MsgBoxResult

        ' Show dialog and take appropriate action
        openBackDialog.Title = "Select new background image"
        openBackDialog.Filter = "All Files (*.*)|*.*|Bitmaps (*.bmp)|*.bmp|PNG Files (*.png)|*.png"
        openBackDialog.FilterIndex = 1
        openBackDialog.FileName = ""
        ' ShowDialog returns a DialogResult, which is compared with MsgBoxResult.Cancel; both
        ' enumerations give Cancel the same value, so the test holds.
        result = openBackDialog.ShowDialog
        If result = MsgBoxResult.Cancel Then Exit Sub
        ' Check if overwriting existing background
        result = MsgBox("This will replace the background image of the visual display.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, modelName)
        If result = MsgBoxResult.Cancel Then Exit Sub
        ' Load new image to background
        Dim img As Bitmap
        Try
            ' A Bitmap built from a file keeps that file open until it is disposed, so the display
            ' gets a Clone and the loaded bitmap is disposed right after, which releases the file.
            img = New Bitmap(openBackDialog.FileName)
            activeDisplay.BackgroundImage = img.Clone
            signalUnsaved(True, Me, visualWindow.SelectedIndex)
            img.Dispose()
        Catch myexcept As Exception
            ' A file GDI+ cannot read makes the Bitmap constructor throw before the background is
            ' assigned, so the old background stays and nothing is marked unsaved.
            MsgBox("Image file is corrupt or unsupported!", MsgBoxStyle.Critical, modelName)
        End Try
    End Sub

    ''' <summary>
    ''' Only sets settingBackground to True; this handler changes no image itself.
    ''' </summary>
    Private Sub SetFromLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetFromLibraryToolStripMenuItem.Click
        ' Set background from library image menu
        settingBackground = True
    End Sub

    Private Sub ClearBackgroundImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearBackgroundImage.Click
        ' Clear the background image for the current visual window 
        Dim result As MsgBoxResult
        ' Nothing is removed and nothing is marked unsaved unless the user confirms with OK.
        result = MsgBox("This will remove the background image of the visual display.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, modelName)
        If result = MsgBoxResult.Cancel Then Exit Sub
        activeDisplay.BackgroundImage = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub VerticallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticallyToolStripMenuItem.Click
        ' Flip background image about horizontal (right-left) axis
        ' libgdiplus does not flip an image it has drawn, so a copy is flipped in its place.
        ' BackgroundImage must not be Nothing.
        activeDisplay.BackgroundImage = CType(activeDisplay.BackgroundImage.Clone(), Image)
        ' RotateNoneFlipY mirrors top to bottom: in a 100-high image, row 0 becomes row 99.
        activeDisplay.BackgroundImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipY)
        ' Refresh repaints the whole display at once, since the background lies under every part
        ' of it.
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub HorizontallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontallyToolStripMenuItem.Click
        ' Flip background image about vertical (up-down) axis
        activeDisplay.BackgroundImage = CType(activeDisplay.BackgroundImage.Clone(), Image)
        ' RotateNoneFlipX mirrors left to right: in a 200-wide image, column 0 becomes column 199.
        activeDisplay.BackgroundImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub clockwiseBackImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clockwiseBackImage.Click
        ' Rotate background image 90 degrees clockwise
        ' A 90-degree turn swaps the background's width and height.
        activeDisplay.BackgroundImage.RotateFlip(Drawing.RotateFlipType.Rotate90FlipNone)
        ' No copy is made here, so RotateFlip changes the image object the display already holds,
        ' and Refresh shows the result.
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub counterClockBackImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles counterClockBackImage.Click
        ' Rotate background image 90 degrees counter clockwise
        ' Rotate270 is the same as a quarter turn counter-clockwise.
        activeDisplay.BackgroundImage.RotateFlip(Drawing.RotateFlipType.Rotate270FlipNone)
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub SetBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetBackgroundColor.Click
        ' Set the visual window background color
        Dim newColorDialog As ColorDialog
        Dim oldColor As Color
        ' A new ColorDialog is built on each click and starts on the current BackColor, so
        ' pressing OK without choosing gives back the same colour.
        newColorDialog = New ColorDialog

        oldColor = activeDisplay.BackColor
        newColorDialog.Color = oldColor

        If newColorDialog.ShowDialog = DialogResult.Cancel Then Exit Sub
        activeDisplay.BackColor = newColorDialog.Color
        ' The colour is applied before this comparison, so choosing the same colour reassigns it
        ' but does not mark the window unsaved.
        If newColorDialog.Color = oldColor Then Exit Sub
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub ClearBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearBackgroundColor.Click
        ' Set the background color default color (White)
        activeDisplay.BackColor = Color.White
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub boxArrowMenuStrip_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles boxArrowMenuStrip.Closing
        ' Whichever item menu the display was using, once it closes the display's ContextMenuStrip
        ' returns to backgroundMenuStrip, so a later right-click on empty space gets the
        ' background menu.
        activeDisplay.ContextMenuStrip = backgroundMenuStrip
    End Sub

    Private Sub boxArrowMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles boxArrowMenuStrip.Opening
        'this code is for the menustrip when the hub is clicked on
        Dim current As BoxArrowHubData
        ' The hub is fetched by selectedItem, so a hub must already be selected when this menu
        ' opens; the check mark copies its ShowImage flag.
        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        'set the checked property to match state of whether icon displayed
        ShowImageToolStripMenuItem.Checked = current.ShowImage
        'disable/enable the "Customize user-defined shape" depending on whether model is UserDefined
        If activeDisplay.myModelType = custBoxArrowIndex Then
            ' The customize entry is offered only when the display's model type equals
            ' custBoxArrowIndex; for any other model it is greyed out.
            CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.Enabled = True
        Else
            CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose a new type for the selected hub in dialogHubType, then stores the
    ''' chosen entry's text in HubType.
    ''' </summary>
    Private Sub updateHubTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateHubTool.Click
        Dim oldHubType As String
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        oldHubType = current.HubType

        Using hubTypeDialog As New dialogHubType
            ' The list starts on the hub's current type; IndexOf returns -1 for a type that is not
            ' in the list, and that leaves no entry selected.
            hubTypeDialog.hubTypeList.SelectedIndex = hubTypeDialog.hubTypeList.Items.IndexOf(oldHubType)
            hubTypeDialog.ShowDialog()
            ' Exit Sub inside the Using block still disposes the dialog; HubType, the display and
            ' the unsaved state are left unchanged.
            If hubTypeDialog.DialogResult <> DialogResult.OK Then Exit Sub

            current.HubType = CStr(hubTypeDialog.hubTypeList.Items(hubTypeDialog.hubTypeList.SelectedIndex))
        End Using
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub CustomizeAppearanceUserDefinedOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.Click
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)

        ' The hub's type name is the key into HubTypes for the settings object that
        ' frmHubProperties edits; Cancel is disabled, and this handler does not mark the window
        ' unsaved.
        Using HubProps As New frmHubProperties(HubTypes(current.HubType))
            HubProps.Cancel_Button.Enabled = False
            HubProps.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Loads an image file, scales it onto a 50×50 bitmap and makes that bitmap the selected hub's
    ''' icon, both as the shown Image and as SavedImage, then turns the icon on.
    ''' </summary>
    Private Sub AddChangeImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddChangeImageToolStripMenuItem.Click
        ' Select new image to be displayed in the icon of the selected hub
        Dim result As Microsoft.VisualBasic.MsgBoxResult

        ' get current hub data
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)


        ' Show dialog and take appropriate action
        Me.openImageDialog.Title = "Select icon image"
        Me.openImageDialog.Filter = "All Files (*.*)|*.*|Bitmaps (*.bmp)|*.bmp|PNG Files (*.png)|*.png"
        Me.openImageDialog.FilterIndex = 1
        Me.openImageDialog.FileName = ""
        result = Me.openImageDialog.ShowDialog
        ' Any result other than OK, such as Cancel or closing the dialog, ends here and leaves the
        ' hub unchanged.
        If result <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        Dim img As Bitmap = Nothing
        Try
            img = New Bitmap(Me.openImageDialog.FileName)
            'resize the bitmap and draw to the new one
            Dim resized As Bitmap
            Dim g As Graphics
            ' Every icon starts at 50×50 whatever the source size: a 400×200 picture is squeezed
            ' to 50×50, which changes its aspect ratio.
            resized = New Bitmap(50, 50)
            g = Graphics.FromImage(resized)
            ' The source is stretched to 51×51; the extra row and column fall outside the 50×50
            ' target and are clipped.
            g.DrawImage(img, 0, 0, resized.Width + 1, resized.Height + 1)

            ' Two separate clones are stored, so Image and SavedImage can later be changed on
            ' their own and the local resized bitmap can be disposed below.
            current.SavedImage = resized.Clone
            current.Image = resized.Clone

            ' The corners of the 50×50 icon, in the order top-left, top-right, bottom-left,
            ' bottom-right: (0,0), (50,0), (0,50), (50,50).
            Dim newpts(3) As Point
            newpts(0) = New Point(0, 0)
            newpts(1) = New Point(resized.Width, 0)
            newpts(2) = New Point(0, resized.Height)
            newpts(3) = New Point(resized.Width, resized.Height)
            ' The sizes have already been copied into newpts, so resized can be disposed; g goes
            ' first because it draws on resized.
            g.Dispose()
            img.Dispose()
            resized.Dispose()

            current.PointSet = newpts

            ' A newly chosen image is shown at once, whatever ShowImage was before.
            current.ShowImage = True
            activeDisplay.Refresh()
            signalUnsaved(True, Me, visualWindow.SelectedIndex)
        Catch myexcept As Exception
            ' A draw that fails leaves the source file open unless its bitmap is let go here.
            If img IsNot Nothing Then img.Dispose()
            MsgBox("Image file is corrupt or unsupported!", MsgBoxStyle.Critical, modelName)
        End Try
    End Sub

    Private Sub EditTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTextToolStripMenuItem.Click
        ' Change the text that is drawn with the selected hub
        Dim changeDialog As dialogChangeText
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)

        ' The dialog opens with the hub's current text, so pressing OK without editing changes
        ' nothing.
        changeDialog = New dialogChangeText
        changeDialog.inputTextBox.Text = current.Text
        changeDialog.ShowDialog()

        ' StrComp with CompareMethod.Binary is case-sensitive, so changing "Hub" to "hub" counts
        ' as an edit and marks the window unsaved, while an identical string does not.
        If changeDialog.DialogResult = DialogResult.OK AndAlso StrComp(changeDialog.inputTextBox.Text, current.Text, CompareMethod.Binary) <> 0 Then
            current.Text = changeDialog.inputTextBox.Text
            signalUnsaved(True, Me, visualWindow.SelectedIndex)
        End If

        'Be sure to release the window from memory
        changeDialog.Dispose()
    End Sub

    Private Sub SendToBackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToBackToolStripMenuItem.Click
        ' Move the selected object to back of the order of drawing list
        Dim ThisItem As Integer
        Dim ThisIndex As Integer

        ThisItem = activeDisplay.selectedItem

        'need to find index in drawing order lists that matches selected element
        ThisIndex = activeDisplay.drawingOrderItem.IndexOf(ThisItem)

        'then remove the index from the lists
        activeDisplay.drawingOrderItem.RemoveAt(ThisIndex)
        ' drawingOrderItem and drawingOrderType are paired lists: entry k of one belongs with
        ' entry k of the other, so both are edited at the same index to keep them aligned.
        activeDisplay.drawingOrderType.RemoveAt(ThisIndex)

        'then add selected element to bottom of the lists
        activeDisplay.drawingOrderItem.Insert(0, ThisItem)
        ' Inserting at index 0 puts the hub first in both lists, which these handlers treat as the
        ' back; every entry already there moves up by one.
        activeDisplay.drawingOrderType.Insert(0, HUB_TYPE)
        ' Both selectedItem and selectedType are set to -1, so nothing stays selected after the
        ' move.
        activeDisplay.selectedItem = -1
        activeDisplay.selectedType = -1
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Moves the selected hub to the end of both drawing-order lists, which these handlers treat as
    ''' the front; unlike sending to back, the selection is kept.
    ''' </summary>
    Private Sub BringToFrontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem.Click
        ' Move the selected object to front of the order of drawing list
        Dim ThisItem As Integer
        Dim ThisIndex As Integer

        ThisItem = activeDisplay.selectedItem

        'need to find index in drawing order lists that matches selected element
        ThisIndex = activeDisplay.drawingOrderItem.IndexOf(ThisItem)

        'then remove the index from the lists
        activeDisplay.drawingOrderItem.RemoveAt(ThisIndex)
        activeDisplay.drawingOrderType.RemoveAt(ThisIndex)

        'then add selected element to the top of the lists
        activeDisplay.drawingOrderItem.Add(ThisItem)
        activeDisplay.drawingOrderType.Add(HUB_TYPE)
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub ShowImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowImageToolStripMenuItem.Click
        ' change state depending on if the checkbox is checked
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        ' The check state is read as it stands when Click fires, and the hub is updated to match
        ' it.
        If ShowImageToolStripMenuItem.Checked Then
            ' Showing an icon needs a SavedImage; without one the check is taken back and nothing
            ' is marked unsaved.
            If current.SavedImage Is Nothing Then
                MsgBox("No image saved for this hub!", vbOKOnly, "WARNING!")
                ShowImageToolStripMenuItem.Checked = False
            Else
                current.ShowImage = True
                ' Only the hub's path bounds, rounded outward by Rectangle.Ceiling and grown by
                ' EvenBiggerRectangle, are repainted, not the whole display.
                activeDisplay.Invalidate(EvenBiggerRectangle(Rectangle.Ceiling(activeDisplay.myHubsGraphics(activeDisplay.selectedItem).GetBounds)))
                signalUnsaved(True, Me, visualWindow.SelectedIndex)
            End If
        Else
            current.ShowImage = False
            activeDisplay.Invalidate(EvenBiggerRectangle(Rectangle.Ceiling(activeDisplay.myHubsGraphics(activeDisplay.selectedItem).GetBounds)))
            signalUnsaved(True, Me, visualWindow.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Grows the selected hub's width and height by 5%, rounded up, and moves its Location so the
    ''' hub grows about its centre.
    ''' </summary>
    Private Sub MakeBiggerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeBiggerToolStripMenuItem1.Click
        ' Make the selected item (icon in this case) bigger on the drawing
        Dim current As BoxArrowHubData
        Dim originalX As Integer
        Dim originalY As Integer

        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        originalX = current.Width
        originalY = current.Height

        ' Example: width 40 becomes Ceiling(42) = 42 and height 30 becomes Ceiling(31.5) = 32.
        ' Because of rounding up, any positive size grows by at least 1.
        current.Width = Math.Ceiling(originalX * 1.05)
        current.Height = Math.Ceiling(originalY * 1.05)
        ' Half of the growth is taken off each coordinate: with the sizes above, X and Y both move
        ' back by 1, which keeps the centre in place.
        current.Location = New Point(current.Location.X - (current.Width - originalX) / 2, current.Location.Y - ((current.Height - originalY) / 2))
        Dim updaterect As Rectangle
        ' The repaint area comes from the hub's path in myHubsGraphics, looked up by HubID.
        updaterect = Rectangle.Ceiling(activeDisplay.myHubsGraphics(current.HubID).GetBounds)
        activeDisplay.Invalidate(EvenBiggerRectangle(updaterect))
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
        current = Nothing
    End Sub

    Private Sub MakeSmallerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeSmallerToolStripMenuItem1.Click
        ' Make the selected item (icon in this case) smaller on the drawing
        Dim current As BoxArrowHubData
        Dim originalX As Integer
        Dim originalY As Integer

        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        originalX = current.Width
        originalY = current.Height

        ' Because of rounding up, only sizes of 20 or more get smaller: 40 becomes 38, but 19 ×
        ' 0.95 = 18.05 rounds back up to 19, so a width or height under 20 stays the same.
        current.Width = Math.Ceiling(originalX * 0.95)
        current.Height = Math.Ceiling(originalY * 0.95)
        ' The size change is negative here, so the hub moves right and down by half of it: going
        ' from 40 to 38 adds 1 to X.
        current.Location = New Point(current.Location.X - (current.Width - originalX) / 2, current.Location.Y - ((current.Height - originalY) / 2))
        Dim updaterect As Rectangle
        updaterect = Rectangle.Ceiling(activeDisplay.myHubsGraphics(current.HubID).GetBounds)
        activeDisplay.Invalidate(EvenBiggerRectangle(updaterect))
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
        current = Nothing
    End Sub

    Private Sub RotateClockwiseToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateClockwiseToolStripMenuItem2.Click
        ' Rotate selected icon hub clockwise
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        ' Each click adds 5 to RotationAngle, so 18 clicks add 90. The value is not wrapped here
        ' and can pass 360.
        current.RotationAngle += 5
        Dim updateRect As Rectangle
        updateRect = Rectangle.Ceiling(activeDisplay.myHubsGraphics(current.HubID).GetBounds)
        activeDisplay.Invalidate(EvenBiggerRectangle(updateRect))
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub RotateCounterclockwiseToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateCounterclockwiseToolStripMenuItem2.Click
        ' Rotate selected icon hub counter clockwise
        Dim current As BoxArrowHubData
        current = activeDisplay.myHubs(activeDisplay.selectedItem)
        ' Each click subtracts 5, and the value can go below zero because nothing here wraps it.
        current.RotationAngle -= 5
        Dim updateRect As Rectangle
        updateRect = Rectangle.Ceiling(activeDisplay.myHubsGraphics(current.HubID).GetBounds)
        activeDisplay.Invalidate(EvenBiggerRectangle(updateRect))
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub boxArrowCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxArrowCut.Click
        ' Runs the main Cut menu item's handler, so this context command acts on the current
        ' selection just as that item does.
        CutToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BoxArrowCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxArrowCopy.Click
        ' Runs the main Copy menu item's handler on the current selection.
        CopyToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BoxArrowDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BoxArrowDelete.Click
        ' Runs the main Delete menu item's handler on the current selection.
        DeleteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub connectMenuStrip_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles connectMenuStrip.Closing
        activeDisplay.ContextMenuStrip = backgroundMenuStrip
    End Sub

    Private Sub OpenPropertiesWindowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPropertiesWindowToolStripMenuItem1.Click
        ' Set UOS/EMP box/arrow connection list of UOS/EMP values for the highlighted box/arrow.
        Dim connectDialog As frmBoxArrowConnection
        ' The dialog is built with the index of the selected connection, shown modally and then
        ' disposed.
        connectDialog = New frmBoxArrowConnection(activeDisplay.selectedItem)
        connectDialog.ShowDialog()
        connectDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Works the same way as the hub bring-to-front handler, except that the entry appended at the
    ''' end is tagged CONNECTION_TYPE.
    ''' </summary>
    Private Sub BringToFrontToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem4.Click
        ' Move the selected object to front of the order of drawing list
        Dim ThisItem As Integer
        Dim ThisIndex As Integer

        ThisItem = activeDisplay.selectedItem

        'need to find index in drawing order lists that matches selected element
        ThisIndex = activeDisplay.drawingOrderItem.IndexOf(ThisItem)

        'then remove the index from the lists
        activeDisplay.drawingOrderItem.RemoveAt(ThisIndex)
        activeDisplay.drawingOrderType.RemoveAt(ThisIndex)

        'then add selected element to the top of the lists
        activeDisplay.drawingOrderItem.Add(ThisItem)
        activeDisplay.drawingOrderType.Add(CONNECTION_TYPE)
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub SendToBackToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToBackToolStripMenuItem4.Click
        ' Move the selected object to back of the order of drawing list
        Dim ThisItem As Integer
        Dim ThisIndex As Integer

        ThisItem = activeDisplay.selectedItem

        'need to find index in drawing order lists that matches selected element
        ThisIndex = activeDisplay.drawingOrderItem.IndexOf(ThisItem)

        'then remove the index from the lists
        activeDisplay.drawingOrderItem.RemoveAt(ThisIndex)
        activeDisplay.drawingOrderType.RemoveAt(ThisIndex)

        'then add selected element to the bottom of the lists
        activeDisplay.drawingOrderItem.Insert(0, ThisItem)
        ' The entry goes in at index 0 tagged CONNECTION_TYPE, which moves the connection to the
        ' back.
        activeDisplay.drawingOrderType.Insert(0, CONNECTION_TYPE)
        activeDisplay.selectedItem = -1
        activeDisplay.selectedType = -1
        activeDisplay.Refresh()
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub DeleteToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem4.Click
        ' Runs the main Delete menu item's handler on the current selection.
        DeleteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub picIconMenuStrip_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles picIconMenuStrip.Closing
        activeDisplay.ContextMenuStrip = backgroundMenuStrip
    End Sub

    Private Sub MakeBiggerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeBiggerToolStripMenuItem.Click
        ' Make the selected image bigger on the drawing
        Dim i As Integer
        Dim current As BoxArrowHubData
        i = activeDisplay.selectedItem
        current = activeDisplay.myHubs(i)
        ' The hub's own Enlarge method does the resizing; the whole display is invalidated
        ' afterwards, not only the hub's area.
        current.Enlarge()
        activeDisplay.Invalidate()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub MakeSmallerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeSmallerToolStripMenuItem.Click
        ' Make the selected image smaller on the drawing
        Dim i, drawType As Integer
        Dim current As BoxArrowHubData
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        ' Returns without any change unless a hub is selected: a negative selectedItem, or any
        ' selectedType other than HUB_TYPE, ends the handler.
        If i < 0 Or drawType <> HUB_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.myHubs(i)
        current.Shrink()
        activeDisplay.Invalidate()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub ManuallyChangeScaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManuallyChangeScaleToolStripMenuItem.Click
        ' Display dialog screen for the user to enter a scale percentage and rescale the highlighted object
        Dim i, drawType As Integer
        Dim current As BoxArrowHubData
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If i < 0 Or drawType <> HUB_TYPE Then
            Exit Sub
        End If
        ' Using disposes the dialog on every way out of the handler, including the early Exit Sub
        ' lines.
        Using changeDialog As New dialogScaleBox
            changeDialog.ShowDialog()
            If changeDialog.DialogResult = DialogResult.Cancel Then Exit Sub
            current = activeDisplay.myHubs(i)
            Dim startScale, newScale As Double
            startScale = current.Scale
            ' The percentage multiplies the current Scale: with Scale at 2, entering 50 gives 1.
            newScale = startScale * (changeDialog.scalePercentage.Value / 100)
            'minimum scale check
            If Math.Min(current.SavedImage.Width * newScale, current.SavedImage.Height * newScale) < 2 Then
                Beep()
                MsgBox("Scale below minimum size limit!", MsgBoxStyle.Exclamation, "Error")
                Exit Sub
            End If
            current.Scale = newScale
            ' Scale already holds the new value when RefreshImage runs, and RefreshImage is given
            ' the old value, so it has both scales.
            current.RefreshImage(startScale)
            activeDisplay.Invalidate()
            current = Nothing
        End Using
        ' Reached only when the dialog was not cancelled and the size check passed.
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub RotateClockwiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateClockwiseToolStripMenuItem.Click
        ' Rotate selected icon hub clockwise
        Dim i, drawType As Integer
        Dim current As BoxArrowHubData
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        ' Exits unless the selected type is HUB_TYPE.
        If drawType < 0 Or drawType <> HUB_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.myHubs(i)
        ' The hub's RotateClockwise method does the turning, and the whole display is invalidated
        ' afterwards.
        current.RotateClockwise()
        activeDisplay.Invalidate()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub RotateCounterclockwiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateCounterclockwiseToolStripMenuItem.Click
        ' Rotate selected icon hub counter clockwise
        Dim i, drawType As Integer
        Dim current As BoxArrowHubData
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> HUB_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.myHubs(i)
        current.RotateCounterClockwise()
        activeDisplay.Invalidate()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Mirrors the selected hub's icon left to right, in both the shown Image and SavedImage.
    ''' </summary>
    Private Sub FlipHorizontallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlipHorizontallyToolStripMenuItem.Click
        Dim i As Integer
        Dim current As BoxArrowHubData
        Dim flipImg As Image
        i = activeDisplay.selectedItem
        current = activeDisplay.myHubs(i)
        'flip the current image and the saved image horizontally
        ' libgdiplus does not flip an image it has drawn, so copies are flipped in their place.
        current.Image = CType(current.Image.Clone(), Image)
        flipImg = current.Image
        ' Rotate180FlipY gives the same result as RotateNoneFlipX, a left-right mirror: in a
        ' 50-wide icon, column 0 becomes column 49.
        flipImg.RotateFlip(Drawing.RotateFlipType.Rotate180FlipY)
        ' SavedImage is flipped as well, so the two copies stay in step and showing SavedImage
        ' again keeps the flip.
        current.SavedImage = CType(current.SavedImage.Clone(), Image)
        flipImg = current.SavedImage
        flipImg.RotateFlip(Drawing.RotateFlipType.Rotate180FlipY)
        ' Only the rectangle at the hub's Location with its Width and Height, grown by
        ' EvenBiggerRectangle, is repainted.
        activeDisplay.Invalidate(EvenBiggerRectangle(New Rectangle(current.Location.X, current.Location.Y, current.Width, current.Height)))
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub FlipVerticallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlipVerticallyToolStripMenuItem.Click
        Dim i As Integer
        Dim current As BoxArrowHubData
        Dim flipImg As Image
        i = activeDisplay.selectedItem
        current = activeDisplay.myHubs(i)
        'flip the current image and the saved image vertically
        current.Image = CType(current.Image.Clone(), Image)
        flipImg = current.Image
        ' Rotate180FlipX gives the same result as RotateNoneFlipY, a top-bottom mirror: in a
        ' 50-high icon, row 0 becomes row 49.
        flipImg.RotateFlip(Drawing.RotateFlipType.Rotate180FlipX)
        current.SavedImage = CType(current.SavedImage.Clone(), Image)
        flipImg = current.SavedImage
        flipImg.RotateFlip(Drawing.RotateFlipType.Rotate180FlipX)
        activeDisplay.Invalidate(EvenBiggerRectangle(New Rectangle(current.Location.X, current.Location.Y, current.Width, current.Height)))
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The same reordering as the other bring-to-front handlers, tagged HUB_TYPE; the selection is
    ''' kept.
    ''' </summary>
    Private Sub BringToFrontToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BringToFrontToolStripMenuItem2.Click
        ' Move the selected object to the front of the drawing
        Dim ThisItem As Integer
        Dim ThisIndex As Integer

        ThisItem = activeDisplay.selectedItem

        'need to find index in drawing order lists that matches selected element
        ThisIndex = activeDisplay.drawingOrderItem.IndexOf(ThisItem)

        'then remove the index from the lists
        activeDisplay.drawingOrderItem.RemoveAt(ThisIndex)
        activeDisplay.drawingOrderType.RemoveAt(ThisIndex)

        'then add selected element to the top of the lists
        activeDisplay.drawingOrderItem.Add(ThisItem)
        activeDisplay.drawingOrderType.Add(HUB_TYPE)
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub SendToBackToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToBackToolStripMenuItem2.Click
        ' Move the selected object back of the drawing
        Dim ThisItem As Integer
        Dim ThisIndex As Integer

        ThisItem = activeDisplay.selectedItem

        'need to find index in drawing order lists that matches selected element
        ThisIndex = activeDisplay.drawingOrderItem.IndexOf(ThisItem)

        'then remove the index from the lists
        activeDisplay.drawingOrderItem.RemoveAt(ThisIndex)
        activeDisplay.drawingOrderType.RemoveAt(ThisIndex)

        'then add selected element to bottom of the lists
        activeDisplay.drawingOrderItem.Insert(0, ThisItem)
        activeDisplay.drawingOrderType.Insert(0, HUB_TYPE)
        activeDisplay.selectedItem = -1
        activeDisplay.selectedType = -1
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
        activeDisplay.Refresh()
    End Sub

    Private Sub CutToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem2.Click
        CutToolStripMenuItem.PerformClick()
    End Sub

    Private Sub CopyToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem2.Click
        CopyToolStripMenuItem.PerformClick()
    End Sub

    Private Sub DeleteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem2.Click
        DeleteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub graphicsMenuStrip_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles graphicsMenuStrip.Closing
        activeDisplay.ContextMenuStrip = backgroundMenuStrip
    End Sub

    Private Sub OpenPropertiesWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenPropertiesWindowToolStripMenuItem.Click
        ' Show the properties window
        graphicsForm.Show()
        ' graphicsForm is shown without blocking and raised above other windows, then filled from
        ' the current selection.
        graphicsForm.BringToFront()

        ' If no graphic is selected, the form shows its defaults; otherwise it gets the
        ' DrawnGraphicsInfo entry of the selected graphic.
        If activeDisplay.selectedType <> GRAPHIC_TYPE Or activeDisplay.selectedItem < 0 Then
            graphicsForm.FillDefault()
        Else
            graphicsForm.FillSelection(activeDisplay.DrawnGraphicsInfo(activeDisplay.selectedItem))
        End If
    End Sub

    Private Sub graphMakeBigger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphMakeBigger.Click
        ' make the selected object larger
        Dim i, drawType As Integer
        Dim current As GraphicsPath
        Dim currentbounds As RectangleF
        Dim ResizeMatrix As Matrix
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> GRAPHIC_TYPE Then
            Exit Sub
        End If
        ' Transform changes this GraphicsPath object itself, so the scaling applies to the
        ' DrawnGraphics entry with no reassignment.
        current = activeDisplay.DrawnGraphics(i)
        currentbounds = current.GetBounds
        ResizeMatrix = New Matrix(1, 0, 0, 1, 0, 0)
        ' The matrix moves the centre of the bounds to the origin, scales, then moves it back, so
        ' the graphic grows about its centre. Example: X 10 and width 100 give a centre of 60, and
        ' a point at x 110 goes to 50, then to 51, then to 111.
        ResizeMatrix.Translate(-(currentbounds.X + currentbounds.Width / 2), -(currentbounds.Y + currentbounds.Height / 2), MatrixOrder.Append)
        ResizeMatrix.Scale(1.02F, 1.02F, MatrixOrder.Append)
        ResizeMatrix.Translate(currentbounds.X + currentbounds.Width / 2, currentbounds.Y + currentbounds.Height / 2, MatrixOrder.Append)
        current.Transform(ResizeMatrix)
        activeDisplay.Invalidate()
        ResizeMatrix.Dispose()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub graphMakeSmaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphMakeSmaller.Click
        ' make the selected object smaller
        Dim i, drawType As Integer
        Dim current As GraphicsPath
        Dim currentbounds As RectangleF
        Dim ResizeMatrix As Matrix
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> GRAPHIC_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.DrawnGraphics(i)
        currentbounds = current.GetBounds
        ' Exits without scaling when the bounds are less than 1 wide and less than 1 high, so a
        ' vertical or horizontal line still shrinks.
        If currentbounds.Width < 1 And currentbounds.Height < 1 Then Exit Sub
        ResizeMatrix = New Matrix(1, 0, 0, 1, 0, 0)
        ' The same centre-based scaling with 0.98: with the centre at 60, x 110 goes to 50, then
        ' to 49, then back out to 109.
        ResizeMatrix.Translate(-(currentbounds.X + currentbounds.Width / 2), -(currentbounds.Y + currentbounds.Height / 2), MatrixOrder.Append)
        ResizeMatrix.Scale(0.98F, 0.98F, MatrixOrder.Append)
        ResizeMatrix.Translate(currentbounds.X + currentbounds.Width / 2, currentbounds.Y + currentbounds.Height / 2, MatrixOrder.Append)
        current.Transform(ResizeMatrix)
        activeDisplay.Invalidate()
        ResizeMatrix.Dispose()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub graphRotateClockwise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphRotateClockwise.Click
        ' rotate selected graphic clockwise
        Dim i, drawType As Integer
        Dim current As GraphicsPath
        Dim currentbounds As RectangleF
        Dim ResizeMatrix As Matrix
        Dim RotatePoint As Point
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> GRAPHIC_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.DrawnGraphics(i)
        ResizeMatrix = New Matrix(1, 0, 0, 1, 0, 0)
        currentbounds = current.GetBounds
        RotatePoint = New Point(0, 0)
        ' RotatePoint is an integer Point, so the centre is rounded: X 10 and width 25 give 22.5,
        ' which is stored as 22 (halves round to even).
        RotatePoint.X = currentbounds.X + currentbounds.Width / 2
        RotatePoint.Y = currentbounds.Y + currentbounds.Height / 2
        ' RotateAt turns 5 degrees about that centre; since y points down on screen, a positive
        ' angle turns clockwise.
        ResizeMatrix.RotateAt(5, RotatePoint)
        current.Transform(ResizeMatrix)
        ResizeMatrix.Dispose()
        activeDisplay.Invalidate()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub graphRotateCounterClockwise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphRotateCounterClockwise.Click
        ' rotate selected graphic counter clockwise
        Dim i, drawType As Integer
        Dim current As GraphicsPath
        Dim currentbounds As RectangleF
        Dim ResizeMatrix As Matrix
        Dim RotatePoint As Point
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> GRAPHIC_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.DrawnGraphics(i)
        ResizeMatrix = New Matrix(1, 0, 0, 1, 0, 0)
        currentbounds = current.GetBounds
        RotatePoint = New Point(0, 0)
        RotatePoint.X = currentbounds.X + currentbounds.Width / 2
        RotatePoint.Y = currentbounds.Y + currentbounds.Height / 2
        ' An angle of -5 turns the other way, counter-clockwise on screen.
        ResizeMatrix.RotateAt(-5, RotatePoint)
        current.Transform(ResizeMatrix)
        ResizeMatrix.Dispose()
        activeDisplay.Invalidate()
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub FlipHorizontallyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlipHorizontallyToolStripMenuItem1.Click
        ' horizontally flip selected graphic
        Dim i, drawType As Integer
        Dim current As GraphicsPath
        Dim currentbounds As RectangleF
        Dim ResizeMatrix As Matrix
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> GRAPHIC_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.DrawnGraphics(i)
        currentbounds = current.GetBounds
        ResizeMatrix = New Matrix(1, 0, 0, 1, 0, 0)
        ResizeMatrix.Translate(-(currentbounds.X + currentbounds.Width / 2), -(currentbounds.Y + currentbounds.Height / 2), MatrixOrder.Append)
        ' Scale(-1, 1) about the centre mirrors left to right: with the centre at x 60, x 110 goes
        ' to 50, then -50, then 10, and y stays the same.
        ResizeMatrix.Scale(-1, 1, MatrixOrder.Append)
        ResizeMatrix.Translate(currentbounds.X + currentbounds.Width / 2, currentbounds.Y + currentbounds.Height / 2, MatrixOrder.Append)
        current.Transform(ResizeMatrix)
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

    Private Sub FlipVerticallyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlipVerticallyToolStripMenuItem1.Click
        ' Vertically flip selected graphic
        Dim i, drawType As Integer
        Dim current As GraphicsPath
        Dim currentbounds As RectangleF
        Dim ResizeMatrix As Matrix
        i = activeDisplay.selectedItem
        drawType = activeDisplay.selectedType
        If drawType < 0 Or drawType <> GRAPHIC_TYPE Then
            Exit Sub
        End If
        current = activeDisplay.DrawnGraphics(i)
        currentbounds = current.GetBounds
        ResizeMatrix = New Matrix(1, 0, 0, 1, 0, 0)
        ResizeMatrix.Translate(-(currentbounds.X + currentbounds.Width / 2), -(currentbounds.Y + currentbounds.Height / 2), MatrixOrder.Append)
        ' Scale(1, -1) about the centre mirrors top to bottom: with the centre at y 40, y 70 goes
        ' to 30, then -30, then 10, and x stays the same.
        ResizeMatrix.Scale(1, -1, MatrixOrder.Append)
        ResizeMatrix.Translate(currentbounds.X + currentbounds.Width / 2, currentbounds.Y + currentbounds.Height / 2, MatrixOrder.Append)
        current.Transform(ResizeMatrix)
        current = Nothing
        signalUnsaved(True, Me, visualWindow.SelectedIndex)
    End Sub

End Class
