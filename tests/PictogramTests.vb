' Pictograms. Mono's DoDragDrop cannot be driven: a drop hands the display's OnDragEnter and
' OnDragDrop the DragObject that the tile's OnMouseDown builds.
Public Class PictogramTests

    ' The DragObject that ParentDragSource/ChildDragSource.OnMouseDown give DoDragDrop.
    Friend Shared Function Dragged(ByVal tile As Object, ByVal text As String) As DragObject
        ' Because tile is typed as Object, BackgroundImage and isEcosystem are looked up at run
        ' time, so one function serves both ParentDragSource and ChildDragSource tiles.
        Dim img As Image = tile.BackgroundImage
        ' The image's corners in the order top left, top right, bottom left, bottom right, the
        ' same order in which AssertCorners reads p(0) to p(3).
        Dim corners() As Point = {New Point(0, 0), New Point(img.Width, 0), New Point(0, img.Height), New Point(img.Width, img.Height)}
        ' The clone gives the drop its own image, at scale 1.0 and angle 0, with a fresh ID from
        ' Main.PullNewID.
        Return New DragObject(img.Clone(), corners, 1.0, 0, tile.isEcosystem, Main.PullNewID()) With {.Text = text}
    End Function

    ' Drops d at a client point of the active display (the event carries screen coordinates).
    Friend Shared Sub Drop(ByVal d As DragObject, ByVal at As Point)
        Dim screen As Point = Main.activeDisplay.PointToScreen(at)
        ' Copy is the only allowed effect and the effect starts at None, so only OnDragEnter can
        ' set it.
        Dim e As New DragEventArgs(New DataObject(d), 0, screen.X, screen.Y, DragDropEffects.Copy, DragDropEffects.None)
        Ui.Raise(Main.activeDisplay, "OnDragEnter", e)
        ' OnDragEnter accepting the object sets Copy; any other effect means the display refused
        ' it.
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        ' OnDragDrop gets the same arguments, with the effect as OnDragEnter left it.
        Ui.Raise(Main.activeDisplay, "OnDragDrop", e)
    End Sub

    ' Which corner is red: "TL", "TR", "BL" or "BR".
    Private Shared Function RedCorner(ByVal b As Bitmap) As String
        ' Samples 3 pixels in from each edge; a 40 by 20 bitmap is read at x 2 and 37 and at y 2
        ' and 17.
        Dim x As Integer = b.Width - 3
        Dim y As Integer = b.Height - 3
        ' Names the first corner whose red channel is 255; with none, FindIndex gives -1 and
        ' indexing the array throws.
        Return {"TL", "TR", "BL", "BR"}(Array.FindIndex({b.GetPixel(2, 2), b.GetPixel(x, 2), b.GetPixel(2, y), b.GetPixel(x, y)}, Function(c) c.R = 255))
    End Function

    <Fact>
    Public Sub DropTileAndCategoryIconMakesIcons()
        Dim path As String = TempFile("cytanor-icons")
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim display As visualDisplay = Main.activeDisplay
                   Dim tile As ParentDragSource = Main.EcosystemFlowLayout.Controls(0)
                   ' The tile's text without its last 6 characters is the icon name, asserted
                   ' below as Forest.
                   Drop(Dragged(tile, tile.Text.Substring(0, tile.Text.Length - 6)), New Point(200, 150))
                   ' A right click on a tile opens its category window.
                   Dim fish As ParentDragSource = Main.AnimalFlowLayout.Controls(0)
                   ' The right button is pressed at (5, 5), inside the fish tile.
                   Ui.Raise(fish, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                   ' The category window is found among the open forms by its title, the tile's
                   ' text.
                   Dim window As frmIconDisplay = Application.OpenForms.OfType(Of frmIconDisplay)().Single(Function(f) f.Text = fish.Text)
                   Dim icon As ChildDragSource = window.iconDisplayFlowPanel.Controls(0)
                   window.Close()
                   ' The window is already closed, yet its first icon still drops, as Salmon.
                   Drop(Dragged(icon, icon.Text), New Point(300, 200))

                   Assert.Equal({"Forest", "Salmon"}, display.myHubs.Values.Select(Function(h) h.Text).ToArray())
                   ' Dropped at (200, 150), the Forest icon's box starts 18 pixels left of and
                   ' above the drop point and is 37 pixels square.
                   Assert.Equal(New Rectangle(182, 132, 37, 37), display.myHubs.Values(0).BoundingRectangle)

                   ' An icon gets its path when first drawn: one on a display not drawn since
                   ' Open still clears with New.
                   AddDisplay("pictogram")
                   Drop(Dragged(tile, "Forest"), New Point(200, 150))
                   Ui.Click("Save", path)
                   Main.SaveAsToolStripMenuItem.PerformClick()
                   Ui.Click("Open", path)
                   Main.OpenToolStripMenuItem.PerformClick()
                   ' The reopened file keeps the second display's single hub.
                   Assert.Single(DirectCast(Main.visualWindow.TabPages(1).Controls(0), visualDisplay).myHubs)
                   NewModel("pictogram")
                   Assert.Empty(Main.activeDisplay.myHubs)
               End Sub)
    End Sub

    ' An image added from a file, then menu and keys: RefreshImage keeps the icon's centre
    ' (120,110), sizes its 40x20 sides by Scale and turns them by RotationAngle.
    <Fact>
    Public Sub AddImageThenScaleTurnAndFlipIt()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Main.addImageTool.PerformClick()
                   ' The image file and the name Otter are set up before the click that places the
                   ' image.
                   Ui.Click("Open", ImageFile())
                   Ui.Answer(Of dialogText)(Sub(t)
                                                t.TextBox1.Text = "Otter"
                                                t.OK_Button.PerformClick()
                                            End Sub)
                   Dim display As visualDisplay = Main.activeDisplay
                   ' Placed with its top left at (100, 100), the 40 by 20 image is centred on
                   ' (120, 110), the centre AssertCorners checks.
                   Ui.Raise(display, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0))
                   Dim hub As BoxArrowHubData = display.myHubs(display.selectedItem)
                   Assert.Equal("Otter", hub.Text)
                   AssertCorners(hub, 1, 0)
                   Assert.Contains("Otter", Main.recentNames)
                   ' A right click at the centre hits the icon and puts the icon menu on the
                   ' display.
                   Ui.Raise(display, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 120, 110, 0))
                   Assert.Same(Main.picIconMenuStrip, display.ContextMenuStrip)
                   ' Each key is sent with Control held.
                   Dim key = Sub(k As Keys) Ui.Raise(display, "OnKeyDown", New KeyEventArgs(Keys.Control Or k))

                   Main.RotateCounterclockwiseToolStripMenuItem.PerformClick()
                   Main.MakeBiggerToolStripMenuItem.PerformClick()
                   key(Keys.Left)
                   key(Keys.Up)
                   ' The net of these four steps from scale 1 and angle 0 is scale 1.04 and angle
                   ' 10.
                   AssertCorners(hub, 1.04, 10)
                   ' The new scale is painted at once.
                   AnswerScale(50)
                   ' Pending paints run first, so the handler sees only the paint that the scale
                   ' change causes.
                   Application.DoEvents()
                   Dim painted As Rectangle
                   AddHandler display.Paint, Sub(s, e) painted = e.ClipRectangle
                   Main.ManuallyChangeScaleToolStripMenuItem.PerformClick()
                   Application.DoEvents()
                   Assert.True(painted.Contains(hub.BoundingRectangle))
                   Main.RotateClockwiseToolStripMenuItem.PerformClick()
                   key(Keys.Right)
                   key(Keys.Right)
                   key(Keys.Down)
                   Main.MakeSmallerToolStripMenuItem.PerformClick()
                   ' From the 50 percent answer, these five steps end at scale 0.48 and angle 355.
                   AssertCorners(hub, 0.48, 355)
                   ' A scale that leaves a side under 2 pixels is refused.
                   AnswerScale(20)
                   ' This OK meets the message that refuses the scale; the corners are checked
                   ' unchanged afterwards.
                   Ui.Click("OK")
                   Main.ManuallyChangeScaleToolStripMenuItem.PerformClick()
                   AssertCorners(hub, 0.48, 355)
                   Assert.Equal(0, Ui.Unanswered)

                   ' Flips of the icon as drawn on the display.
                   display.Refresh()
                   Main.FlipHorizontallyToolStripMenuItem.PerformClick()
                   ' Both the shown image and the saved one are flipped, and the red corner moves
                   ' from left to right.
                   Assert.Equal({"TR", "TR"}, {RedCorner(hub.Image), RedCorner(hub.SavedImage)})
                   display.Refresh()
                   Main.FlipVerticallyToolStripMenuItem.PerformClick()
                   ' The vertical flip then moves the red corner from top to bottom in both
                   ' images.
                   Assert.Equal({"BR", "BR"}, {RedCorner(hub.Image), RedCorner(hub.SavedImage)})
               End Sub)
    End Sub

    Private Shared Sub AnswerScale(ByVal percent As Integer)
        Ui.Answer(Of dialogScaleBox)(Sub(s)
                                         s.scalePercentage.Value = percent
                                         s.OK_Button.PerformClick()
                                     End Sub)
    End Sub

    ''' <summary>
    ''' p(0) and p(3) are opposite corners, so their sum is twice the centre: (240, 220) for (120,
    ''' 110), with 2 pixels allowed in all.
    ''' </summary>
    Private Shared Sub AssertCorners(ByVal hub As BoxArrowHubData, ByVal scale As Double, ByVal angle As Integer)
        Dim p() As Point = hub.PointSet
        Assert.Equal(scale, hub.Scale, 3)
        Assert.Equal(angle, hub.RotationAngle)
        Assert.InRange(Math.Abs(p(0).X + p(3).X - 240) + Math.Abs(p(0).Y + p(3).Y - 220), 0, 2)
        Dim top As New PointF(p(1).X - p(0).X, p(1).Y - p(0).Y)
        ' The top side, p(0) to p(1), is 40 pixels times the scale, within 1.5; at 0.48 that is
        ' 19.2.
        Assert.InRange(Math.Sqrt(top.X ^ 2 + top.Y ^ 2) - 40 * scale, -1.5, 1.5)
        ' The left side, p(0) to p(2), is 20 pixels times the scale; at 1.04 that is 20.8.
        Assert.InRange(Math.Sqrt((p(2).X - p(0).X) ^ 2 + (p(2).Y - p(0).Y) ^ 2) - 20 * scale, -1.5, 1.5)
        ' A growing angle turns the icon counterclockwise on the screen (Y down).
        Assert.True(Math.Cos(Math.Atan2(-top.Y, top.X) - angle * Math.PI / 180) > 0.998)
        ' The bounding rectangle must hold both opposite corners.
        Assert.True(hub.BoundingRectangle.Contains(p(0)) And hub.BoundingRectangle.Contains(p(3)))
    End Sub

    <Fact>
    Public Sub BackgroundImageAndColour()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim display As visualDisplay = Main.activeDisplay
                   ' Each load answers the open dialog with the image file and then an OK, and
                   ' redraws the display so that the flips act on the background as drawn.
                   Dim fromFile = Sub()
                                      Ui.Click("Open", ImageFile())
                                      Ui.Click("OK")
                                      Main.SetBgroundImage.PerformClick()
                                      display.Refresh()
                                  End Sub
                   ' Each flip of a background as drawn on the display.
                   fromFile()
                   ' A vertical flip takes the red corner from top left to bottom left.
                   Main.VerticallyToolStripMenuItem.PerformClick()
                   Assert.Equal("BL", RedCorner(display.BackgroundImage))
                   ' Loaded afresh, so the horizontal flip starts from the file's image again.
                   fromFile()
                   Main.HorizontallyToolStripMenuItem.PerformClick()
                   Assert.Equal("TR", RedCorner(display.BackgroundImage))
                   Main.clockwiseBackImage.PerformClick()
                   ' A clockwise quarter turn takes the red corner from top right to bottom right,
                   ' and the counterclockwise one takes it back.
                   Assert.Equal("BR", RedCorner(display.BackgroundImage))
                   Main.counterClockBackImage.PerformClick()
                   Assert.Equal("TR", RedCorner(display.BackgroundImage))
                   ' An OK is set up for the dialog that clearing the background raises.
                   Ui.Click("OK")
                   Main.ClearBackgroundImage.PerformClick()
                   Assert.Null(display.BackgroundImage)

                   ' Set From Library: the next tile dropped becomes the background.
                   Main.SetFromLibraryToolStripMenuItem.PerformClick()
                   ' After the OK, the tile dropped next becomes the 32 by 32 background and adds
                   ' no hub.
                   Ui.Click("OK")
                   Drop(Dragged(Main.EcosystemFlowLayout.Controls(0), "Forest"), New Point(200, 150))
                   Assert.Equal(New Size(32, 32), display.BackgroundImage.Size)
                   Assert.Empty(display.myHubs)
                   Assert.Equal(0, Ui.Unanswered)

                   ' A colour chosen in the colour dialog, then cleared to white.
                   AnswerColor(Color.FromArgb(128, 64, 64))
                   Main.SetBackgroundColor.PerformClick()
                   ' Compared by ToArgb, since Color equality also weighs how a colour was made,
                   ' not only its channels.
                   Assert.Equal(Color.FromArgb(128, 64, 64).ToArgb(), display.BackColor.ToArgb())
                   Main.ClearBackgroundColor.PerformClick()
                   Assert.Equal(Color.White, display.BackColor)
               End Sub)
    End Sub

End Class
