''' <summary>
''' Exercises the pictogram display's drawing tools, selection handles, keys, context menu and
''' graphics properties window by raising the display's protected input methods through Ui.Raise and
''' Mouse instead of real input. Each test starts from NewModel and checks results through the
''' display's state: the rounded bounds of DrawnGraphics paths, DrawnGraphicsInfo, and the parallel
''' drawingOrderItem and drawingOrderType lists. Draw gives back the ID of the graphic it makes,
''' which Bounds and the order lists use. Key checks IsInputKey by reflection before raising
''' OnKeyDown, so a key the display would never receive fails the test instead of passing unseen.
''' </summary>
Public Class DrawingTests

    Private Sub RightClick(ByVal x As Integer, ByVal y As Integer)
        ' Only the button press is raised; the asserts after it expect that press alone to select
        ' the item and set the display's ContextMenuStrip.
        Mouse("OnMouseDown", x, y, MouseButtons.Right)
    End Sub

    Private Sub Key(ByVal keyData As Keys)
        ' Only an input key reaches OnKeyDown; the base class moves the focus with the others.
        Assert.True(GetType(visualDisplay).GetMethod("IsInputKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.activeDisplay, {keyData}))
        Ui.Raise(Main.activeDisplay, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    Private Function Bounds(ByVal id As Integer) As Rectangle
        ' GetBounds gives floats; Rectangle.Round rounds position and size to whole pixels, so the
        ' asserts compare integers.
        Return Rectangle.Round(Main.activeDisplay.DrawnGraphics(id).GetBounds())
    End Function

    <Fact>
    Public Sub ToolsDrawLinesShapesAndText()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim d As visualDisplay = Main.activeDisplay
                   Dim line As Integer = Draw(Main.theLineTool, 10, 10, 60, 40)
                   ' Dragged up and to the left, yet its bounds come out normalised: (200,150) to
                   ' (100,100) gives (100,100,100,50).
                   Dim box As Integer = Draw(Main.theRectangleTool, 200, 150, 100, 100)
                   Dim oval As Integer = Draw(Main.theEllipseTool, 300, 100, 360, 140)
                   Dim curve As Integer = Draw(Main.mPencilTool, 20, 200, 30, 210, 50, 205)
                   ' A click per corner; Enter adds the cursor's point and ends the shape.
                   Draw(Main.addCustomShapeTool, 400, 300)
                   Drag(450, 300)
                   ' Corners at (400,300) and (450,300), plus the cursor point (420,350) that
                   ' Enter adds, give bounds (400,300,50,50).
                   Ui.Raise(d, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 420, 350, 0))
                   Key(Keys.Enter)
                   ' The finished polygon's ID is read as the last drawing order entry.
                   Dim polygon As Integer = d.drawingOrderItem.Last()
                   ' Escape drops a shape being made; Enter after one corner has too few points.
                   Drag(10, 300)
                   Drag(90, 300)
                   Key(Keys.Escape)
                   Assert.False(Main.addCustomShapeTool.Checked)
                   Draw(Main.addCustomShapeTool, 10, 300)
                   Key(Keys.Enter)
                   Assert.False(Main.addCustomShapeTool.Checked)
                   ' Only five IDs, so the shapes dropped by Escape and by the one-corner Enter
                   ' left nothing behind.
                   Assert.Equal({line, box, oval, curve, polygon}, d.drawingOrderItem)
                   Assert.Equal(New Rectangle(10, 10, 50, 30), Bounds(line))
                   Assert.Equal(New Rectangle(100, 100, 100, 50), Bounds(box))
                   Assert.Equal(New Rectangle(300, 100, 60, 40), Bounds(oval))
                   ' The pencil passes through x 20 to 50 and y 200 to 210, hence (20,200,30,10).
                   Assert.Equal(New Rectangle(20, 200, 30, 10), Bounds(curve))
                   Assert.Equal(New Rectangle(400, 300, 50, 50), Bounds(polygon))
                   Assert.True(d.DrawnGraphicsInfo(polygon).IsShape)

                   Pick(Main.addTextTool)
                   AnswerText("Wetland")
                   ' The label is placed at the press point with the text answered above, and its
                   ' order entry is TEXT_TYPE.
                   Drag(150, 250)
                   Dim label As textDisplayData = d.UserText.Values.Single()
                   Assert.Equal("Wetland", label.Text)
                   Assert.Equal(New Point(150, 250), label.Location)
                   Assert.Equal(TEXT_TYPE, d.drawingOrderType.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectionMovesAndResizesByMouse()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim id As Integer = Draw(Main.theRectangleTool, 100, 100, 200, 150)
                   ' Pressing inside the rectangle at (150,125) and releasing at (170,135) moves
                   ' it by (20,10), from (100,100,100,50) to (120,110,100,50).
                   Draw(Main.theSelectTool, 150, 125, 170, 135)
                   Assert.Equal(New Rectangle(120, 110, 100, 50), Bounds(id))
                   ' The handles are the corners of the painted frame, 2 pixels out at the top and
                   ' left, 3 at the bottom and right; the grabbed corner follows its handle.
                   Main.activeDisplay.Refresh()
                   ' The bottom-right corner (220,160) has its handle at (223,163); dragging it by
                   ' (20,10) grows the box to 120 by 60.
                   Drag(223, 163, 243, 173)
                   Assert.Equal(New Rectangle(120, 110, 120, 60), Bounds(id))
                   ' Repainted before each grab, since the handles follow the painted frame.
                   Main.activeDisplay.Refresh()
                   ' The top-right corner (240,110) has its handle at (243,108); moving it by
                   ' (20,-10) gives right 260 and top 100.
                   Drag(243, 108, 263, 98)
                   Assert.Equal(New Rectangle(120, 100, 140, 70), Bounds(id))
                   Main.activeDisplay.Refresh()
                   ' The top-left corner (120,100) has its handle at (118,98); moving it by
                   ' (-20,-10) gives (100,90,160,80).
                   Drag(118, 98, 98, 88)
                   Assert.Equal(New Rectangle(100, 90, 160, 80), Bounds(id))
                   Assert.True(Main.dataChanged)
               End Sub)
    End Sub

    <Fact>
    Public Sub KeysAndContextMenuChangeTheSelection()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim d As visualDisplay = Main.activeDisplay
                   Dim line As Integer = Draw(Main.theLineTool, 10, 10, 60, 40)
                   Dim box As Integer = Draw(Main.theRectangleTool, 100, 100, 200, 150)
                   ' A click inside the box selects it; each arrow key then moves it one pixel,
                   ' giving (99,101).
                   Draw(Main.theSelectTool, 150, 125)
                   Key(Keys.Left)
                   Key(Keys.Down)
                   Assert.Equal(New Rectangle(99, 101, 100, 50), Bounds(box))
                   ' Control with Up grows it 2% about its centre, with Right turns it 5 degrees.
                   Key(Keys.Control Or Keys.Up)
                   Assert.Equal(New SizeF(102, 51), d.DrawnGraphics(box).GetBounds().Size)
                   ' Turned 5 degrees, the 102 by 51 box has a bounding height of 102 sin 5° + 51
                   ' cos 5°, about 59.7, which rounds to 60.
                   Key(Keys.Control Or Keys.Right)
                   Assert.Equal(60, Bounds(box).Height)

                   ' The right press at the line's start selects the line and assigns the graphics
                   ' menu.
                   RightClick(10, 10)
                   Assert.Same(Main.graphicsMenuStrip, d.ContextMenuStrip)
                   Assert.Equal(line, d.selectedItem)
                   ' Flipped about its centre x 35, the ends swap x: (10,10),(60,40) become
                   ' (60,10),(10,40).
                   Main.FlipHorizontallyToolStripMenuItem1.PerformClick()
                   Assert.Equal({New PointF(60, 10), New PointF(10, 40)}, d.DrawnGraphics(line).PathPoints)
                   ' 2% bigger about the centre (35, 25), then 5 degrees clockwise about it.
                   Main.graphMakeBigger.PerformClick()
                   Main.graphRotateClockwise.PerformClick()
                   ' The ends grow to (60.5,9.7) and (9.5,40.3), then turn to about (61.7,12.0)
                   ' and (8.3,38.0); rounding X 8.3, Y 12.0, width 53.47 and height 26.04 each
                   ' gives (8,12,53,26).
                   Assert.Equal(New Rectangle(8, 12, 53, 26), Bounds(line))
                   ' Bring to front moves the line to the end of the drawing order, and send to
                   ' back moves it to the start.
                   Main.BringToFrontToolStripMenuItem1.PerformClick()
                   Assert.Equal({box, line}, d.drawingOrderItem)
                   Main.SendToBackToolStripMenuItem1.PerformClick()
                   Assert.Equal({line, box}, d.drawingOrderItem)
                   Assert.Equal({GRAPHIC_TYPE, GRAPHIC_TYPE}, d.drawingOrderType)

                   ' Up stops once a graphic is wholly above the top edge, and Down brings it back.
                   Dim top As Integer = Draw(Main.theLineTool, 300, 1, 340, 1)
                   Draw(Main.theSelectTool, 320, 1)
                   Key(Keys.Up)
                   Key(Keys.Up)
                   Key(Keys.Down)
                   ' Y ends at 1, so only one of the two Up presses moved the line.
                   Assert.Equal(1, Bounds(top).Y)
               End Sub)
    End Sub

    ' Picks a fill style in the graphics window's list, as a user closing the drop-down.
    Private Sub ChooseFill(ByVal fill As FillType)
        ' The FillType value doubles as the list index, so the list must keep the enum's order;
        ' the drop-down closing is then raised as a user's would be.
        Main.graphicsForm.shapeFillStyleC.SelectedIndex = fill
        Ui.Raise(Main.graphicsForm.shapeFillStyleC, "OnDropDownClosed", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub PropertiesWindowSetsColoursCapsAndTextureFills()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim d As visualDisplay = Main.activeDisplay
                   Dim g As frmGraphicsProperties = Main.graphicsForm
                   Dim line As Integer = Draw(Main.theLineTool, 10, 10, 60, 40)
                   Dim box As Integer = Draw(Main.theRectangleTool, 100, 100, 200, 150)
                   Draw(Main.theSelectTool, 10, 10)
                   If Not g.Visible Then Main.GraphicsDefaultsToolStripMenuItem.PerformClick()
                   ' The colour answer is queued before the click on the line colour control that
                   ' asks for it.
                   AnswerColor(Color.FromArgb(200, 30, 40))
                   Ui.Raise(g.lineColorC, "OnClick", EventArgs.Empty)
                   ' Setting the end list's index applies the cap to the selected line directly.
                   g.lineEndC.SelectedIndex = 2
                   ' Compared by ToArgb, since Color equality also compares how the colour was
                   ' made, not only its channels.
                   Assert.Equal(Color.FromArgb(200, 30, 40).ToArgb(), d.DrawnGraphicsInfo(line).EdgeColor.ToArgb())
                   Assert.Equal(2, d.DrawnGraphicsInfo(line).EndCap)

                   ' A texture from the Fills table for the rectangle.
                   Drag(150, 125)
                   Assert.True(g.shapePanel.Enabled)
                   ChooseFill(FillType.IMAGE)
                   Dim tile As textureDisplay = Nothing
                   Ui.Answer(Of frmGraphicsTexture)(Sub(t)
                                                        ' The last tile in the texture window is picked by a
                                                        ' click 5 pixels inside it, and it is kept so its
                                                        ' image size can be compared.
                                                        tile = Ui.FindAll(Of textureDisplay)(t).Last()
                                                        Ui.Raise(tile, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                                    End Sub)
                   Ui.Raise(g.shapeTextureC, "OnClick", EventArgs.Empty)
                   Assert.Equal(0, Ui.Unanswered)
                   Dim info As graphicsData = d.DrawnGraphicsInfo(box)
                   Assert.Equal(CInt(FillType.IMAGE), info.FillStyle)
                   Assert.Equal(Color.Transparent, info.FillColor)
                   ' Sizes are compared, since the fill need not be the tile's own image object.
                   Assert.Equal(tile.BackgroundImage.Size, info.FillImage.Size)

                   ' The texture is now the default, which a new shape takes. Selecting that shape,
                   ' then Undo, which disposes it, leaves the default usable for the next one.
                   box = Draw(Main.theRectangleTool, 300, 100, 400, 150)
                   Assert.Equal(CInt(FillType.IMAGE), d.DrawnGraphicsInfo(box).FillStyle)
                   Assert.NotNull(d.DrawnGraphicsInfo(box).FillImage)
                   ' The right press selects the new shape, so Undo acts while it is selected.
                   RightClick(350, 125)
                   Main.UndoToolStripMenuItem.PerformClick()
                   box = Draw(Main.theRectangleTool, 300, 100, 400, 150)
                   Assert.NotNull(Main.activeDisplay.DrawnGraphicsInfo(box).FillImage)
                   ' A colour-filled rectangle empties the swatch: the texture window closed
                   ' without a pick opens again.
                   Draw(Main.theSelectTool, 350, 125)
                   ChooseFill(FillType.SOLIDCOLOR)
                   ' Two answers: the first closes the texture window without a pick, the second
                   ' picks a tile when the window opens again.
                   Ui.Answer(Of frmGraphicsTexture)(Sub(t) t.Close())
                   Ui.Answer(Of frmGraphicsTexture)(Sub(t) Ui.Raise(Ui.FindAll(Of textureDisplay)(t).Last(), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                   Ui.Raise(g.shapeTextureC, "OnClick", EventArgs.Empty)
                   Assert.Equal(tile.BackgroundImage.Size, Main.activeDisplay.DrawnGraphicsInfo(box).FillImage.Size)
                   ' Emptied the same way, with nothing selected after, the window closed without a
                   ' pick changes nothing.
                   ChooseFill(FillType.SOLIDCOLOR)
                   Pick(Main.theRectangleTool)
                   Ui.Answer(Of frmGraphicsTexture)(Sub(t) t.Close())
                   Ui.Raise(g.shapeTextureC, "OnClick", EventArgs.Empty)
                   ' The swatch stays empty when the window closes with no pick and nothing
                   ' selected.
                   Assert.Null(g.shapeTextureC.BackgroundImage)
                   ChooseFill(FillType.NONE)
                   g.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub AlignDialogReturnsTheChosenPosition()
        Ui.Run(Sub()
                   ' Each of the nine buttons is named as its ContentAlignment, in camel case.
                   For Each choice As ContentAlignment In [Enum].GetValues(GetType(ContentAlignment))
                       ' The first letter is lowered, so TopLeft becomes topLeft, the name of that
                       ' button in the dialog's Controls.
                       Dim name As String = Char.ToLower(choice.ToString()(0)) & choice.ToString().Substring(1)
                       Using dialog As New dialogAlign
                           ' The dialog is made here, so its alignResult can be read after
                           ' ShowDialog returns; the answer clicks the choice and then OK.
                           Ui.Answer(Of dialogAlign)(Sub(a)
                                                         DirectCast(a.Controls(name), Button).PerformClick()
                                                         a.OK_Button.PerformClick()
                                                     End Sub)
                           Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                           Assert.Equal(choice, dialog.alignResult)
                       End Using
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub PullNewIDReusesNoLiveID()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Draw(Main.theLineTool, 10, 10, 60, 40)
                   Draw(Main.theLineTool, 10, 50, 60, 90)
                   Draw(Main.theSelectTool, 10, 50)
                   ' Backspace deletes the selected second line, freeing its ID while the first
                   ' line stays live.
                   Key(Keys.Back)
                   ' A second display, with a label.
                   Main.visualWindow.SelectedIndex = 1
                   AnswerModelType("pictogram")
                   Ui.Raise(Main.visualWindow, "OnClick", EventArgs.Empty)
                   Pick(Main.addTextTool)
                   AnswerText("Lake")
                   Drag(100, 100)
                   ' The rectangle on the second display is then undone, leaving the first line
                   ' and the label as the live graphics.
                   Draw(Main.theRectangleTool, 100, 100, 200, 150)
                   ' Undo rebuilds the displays and the list of IDs in use.
                   Main.UndoToolStripMenuItem.PerformClick()
                   Dim live As New List(Of Integer)
                   ' TabCount - 2 skips the trailing <Add New Display> page, which holds no
                   ' display.
                   For i As Integer = 0 To Main.visualWindow.TabCount - 2
                       live.AddRange(DirectCast(Main.visualWindow.TabPages(i).Controls(0), visualDisplay).drawingOrderItem)
                   Next
                   Assert.Equal(2, live.Count)
                   Dim drawn As Integer = Draw(Main.theLineTool, 100, 10, 160, 40)
                   Assert.DoesNotContain(drawn, live)
                   ' As many IDs are pulled as the highest live ID plus one, enough for a counter
                   ' restarted from zero to reach every live ID.
                   For i As Integer = 0 To live.Max()
                       Assert.DoesNotContain(CInt(Main.PullNewID()), live)
                   Next
               End Sub)
    End Sub

End Class
