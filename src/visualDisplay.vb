#Region " Imports "

Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Math


#End Region

''' <summary>
''' Canvas control for one display. Each kind of item lives in its own SortedList keyed by an
''' integer ID, and the two drawing-order lists say which IDs are painted and in what order. The
''' selection is the pair selectedItem and selectedType. Type codes are 0 graphic, 1 text, 2 hub and
''' 3 connection; 4 is an anchor point, which can be selected but is never in the drawing order.
''' </summary>
Public Class visualDisplay
    Inherits ContainerControl
    ''' <summary>
    ''' 0 selects the icon walkthrough style, where hubs are images placed by PointSet and framed by
    ''' BoundingRectangle. Any other value selects the box-arrow style, where hubs are drawn from
    ''' HubTypes and hit-tested by path.
    ''' </summary>
    Public myModelType As Integer
    ''' <summary>
    ''' Set by OnDragEnter when the dragged data is a DragObject, and Nothing otherwise. OnDragDrop
    ''' and the feedback handler read it.
    ''' </summary>
    Private m_dragObject As DragObject
    ''' <summary>
    ''' OnMouseMove starts an icon drag only while this is False, and OnDragDrop clears it.
    ''' </summary>
    Private draggingImage As Boolean
#Region "NEW CODE"


    ''' <summary>
    ''' Declares the GDI BitBlt function that copyRect uses to copy the control's pixels.
    ''' </summary>
    <Runtime.InteropServices.DllImport("GDI32.DLL", EntryPoint:="BitBlt", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Public Shared Function BitBlt( _
    ByVal hdcDest As IntPtr, _
    ByVal nXDest As Integer, _
    ByVal nYDest As Integer, _
    ByVal nWidth As Integer, _
    ByVal nHeight As Integer, _
    ByVal hdcSrc As IntPtr, _
    ByVal nXSrc As Integer, _
    ByVal nYSrc As Integer, _
    ByVal dwRop As Integer) As Boolean
    End Function

#End Region

#Region " Data Elements "
    'Keeps track of graphics items drawn on the main window of a specific display.
    Public DrawnGraphics As SortedList(Of Integer, System.Drawing.Drawing2D.GraphicsPath)
    'Info for GraphicsPaths
    Public DrawnGraphicsInfo As SortedList(Of Integer, graphicsData)
    'Cursor Graphics Path trace.
    Private cursorGraphics As Drawing2D.GraphicsPath
    'Main objects to add to the graphics sortedlist
    Private pathToAdd As Drawing2D.GraphicsPath
    Private dataToAdd As graphicsData
    ''' <summary>
    ''' Stored as Int16, so assigning a coordinate outside −32768 to 32767 throws OverflowException.
    ''' The line, rectangle and ellipse tools keep the press point here; the pencil and graphic
    ''' dragging advance it to the last cursor position.
    ''' </summary>
    Private sStartX As Int16
    Private sStartY As Int16
    Private sEndX As Int16
    Private sEndY As Int16
    Private overGraphics As Integer
    'These items are to determine the properties of a created graphics shape, before transfering to the list above.
    'Edge color of the new created path
    Private newEdgeColor As Color
    'Fill color of the new created path
    Private newFillColor As Color
    'Edge Thickness of the new created path
    Private newEdgeWidth As Integer
    'Edge type of the new created path.
    Private newEdgeStyle As Integer
    'Starting edge shape of the created path if the path is a line.
    Private newStart As Integer
    'End edge shape of the created path if the path is a line.
    Private newEnd As Integer
    'Whether or not the new shape will be a shape (rectangle, ellipse) or a line.
    Private newIsShape As Boolean
    'Module storing the array list of points of the custom shape being created.
    Private newCustomShape As ArrayList
    'Module storing the cursors coordinates for creating the custom shape being created.
    Private cursorStartX As Integer
    Private cursorStartY As Integer
    Private cursorEndX As Integer
    Private cursorEndY As Integer
    ''' <summary>
    ''' Set by any move that changes the canvas. OnMouseUp reports one unsaved change for it and
    ''' clears it.
    ''' </summary>
    Private doingSomething As Boolean
    'Keeps track of the text elements added on the main window of the specific display.
    'Holds the text information (text, style, xy location) of the user defined text
    Public UserText As SortedList(Of Integer, textDisplayData)
    'Holds the actual drawing des of the user defined text for redrawing and hit identification.
    Public UserTextGraphics As SortedList(Of Integer, Drawing2D.GraphicsPath)
    'Highlights the selected item by the cursor. The int value stored is its respective key value.
    Public selectedItem As Integer
    'Stores what type of item is selected. 0 for graphic item. 1 for text.
    Public selectedType As Integer
    'Keeps the order in which to draw everything. 
    '0 for graphics, 1 for text, 2 for bac icons, 3 for connections.
    'This order is set to allow easy drawing of graphics over the background while allowing any user text added to be on top of both.
    Public drawingOrderItem As List(Of Integer)
    ''' <summary>
    ''' drawingOrderItem and drawingOrderType are parallel lists. The item ID and the type code at
    ''' one index describe the same drawn object, so every add or remove must touch both at the same
    ''' index. Otherwise OnPaint and hit-testing would pair an ID with the wrong collection.
    ''' </summary>
    Public drawingOrderType As List(Of Integer)
    'For the selection box while moving objects around
    Private offsetX As Double
    ''' <summary>
    ''' The meaning depends on the gesture. For a text or hub drag, these hold the cursor's distance
    ''' from the item's Location; for a resize, the gap between the selection frame and the item at
    ''' the grabbed corner.
    ''' </summary>
    Private offsetY As Double
    'Used for resizing hub's and graphics' width and heights while using selection tools to set dimensions.
    Private selectBox As RectangleF
    'Resizing flag to determine when we are actively resizing objects
    Private isResizing As Boolean
    'Keeps track of the drawn bac icons on the main window (only for walkthrough hub type box-arrow style)
    Public myHubs As SortedList(Of Integer, BoxArrowHubData)
    'holds the drawn graphics for the bac icons (the box-arrow style uses the visualDisplay version graphics module for drawing)
    Public myHubsGraphics As SortedList(Of Integer, GraphicsPath)
    'Selection rectangle around the selected box-arrow hub.
    Public hubRect As RectangleF
    'Variable that holds the new connection ID for bac icons
    Public connectCount As Integer
    'Holds graphics considerations of the connections (lines) in the box-arrow venue model type
    Public myConnections As SortedList(Of Integer, GraphicsPath)
    'Holds the information about the connections along with which graphics are using points, etc.
    Public myConnectionInfo As SortedList(Of Integer, BoxArrowConnectInfo)
    'Holds the points along the connections for graphical drawing
    Public myAnchorPoints As SortedList(Of Integer, BoxArrowAnchorInfo)

#End Region

#Region " Constructor and Destructor "

    ' In the constructor, turn on the styles that allow us to:
    ' 1. Paint every pixel in the display region of the control.
    ' 2. Redraw  the display whenever it is resized.
    ' 3. Use a double buffer to avoid flicker.
    Public Sub New()

        ' Let the Base constructor do its work.
        MyBase.New()

        ' Turn on some window styles to improve drawing.
        SetStyle(ControlStyles.UserPaint Or _
            ControlStyles.AllPaintingInWmPaint Or _
            ControlStyles.OptimizedDoubleBuffer, True)
        ' UpdateStyles applies the styles just set to the window that already exists.
        UpdateStyles()

        ' Make it drop targets.
        AllowDrop = True

        BackColor = Color.White
        BackgroundImage = Nothing
        BackgroundImageLayout = ImageLayout.Zoom
        ' Arrange to cover the display area.
        Dock = DockStyle.Fill

        drawingOrderItem = New List(Of Integer)
        drawingOrderType = New List(Of Integer)

        ' -1 in both fields means nothing is selected. Every handler tests selectedItem > -1
        ' before using the selection.
        selectedItem = -1
        selectedType = -1

        DrawnGraphics = New SortedList(Of Integer, System.Drawing.Drawing2D.GraphicsPath)()
        DrawnGraphicsInfo = New SortedList(Of Integer, graphicsData)
        cursorGraphics = New Drawing2D.GraphicsPath
        pathToAdd = New Drawing2D.GraphicsPath
        newCustomShape = New ArrayList
        ' Assigning Nothing to an Integer gives 0.
        cursorStartX = Nothing
        cursorStartY = Nothing
        cursorEndX = Nothing
        cursorEndY = Nothing

        UserText = New SortedList(Of Integer, textDisplayData)
        UserTextGraphics = New SortedList(Of Integer, System.Drawing.Drawing2D.GraphicsPath)
        myHubs = New SortedList(Of Integer, BoxArrowHubData)
        myHubsGraphics = New SortedList(Of Integer, System.Drawing.Drawing2D.GraphicsPath)
        connectCount = 0
        myConnections = New SortedList(Of Integer, System.Drawing.Drawing2D.GraphicsPath)
        myConnectionInfo = New SortedList(Of Integer, BoxArrowConnectInfo)
        myAnchorPoints = New SortedList(Of Integer, BoxArrowAnchorInfo)

    End Sub

    ''' <summary>
    ''' Disposes the drag object, the child controls and the stored graphic and text paths before
    ''' letting the base class finish.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Be sure the DragObject is disposed.
        If m_dragObject IsNot Nothing Then m_dragObject.Dispose()

        'dispose of all drawn items upon closing of the display
        Dim k As Integer
        For Each ctrl As Control In Me.Controls
            If Not (ctrl Is Nothing) Then
                ctrl.Dispose()
            End If
        Next ctrl
        ' DrawnGraphicsInfo is looked up with each DrawnGraphics key, so every stored path needs
        ' an info entry with the same ID, or KeyNotFoundException is thrown.
        For Each k In DrawnGraphics.Keys
            If (DrawnGraphics.Item(k) IsNot Nothing) Then
                DrawnGraphics.Item(k).Dispose()
            End If
            If (DrawnGraphicsInfo.Item(k) IsNot Nothing) Then
                DrawnGraphicsInfo.Item(k).Dispose()
            End If
        Next
        For Each k In UserTextGraphics.Keys
            If (UserTextGraphics.Item(k) IsNot Nothing) Then
                UserTextGraphics.Item(k).Dispose()
            End If
        Next

        ' Let the base class do its work.
        MyBase.Dispose(disposing)
    End Sub

#End Region 'Constructor

#Region " Handle Key and Mouse Events "


    'Handles key presses for all keys
    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Force some keys.
        Select Case keyData
            ' Key values are compared whole, so each Control plus arrow combination is listed too.
            ' The listed keys count as input keys, so they reach OnKeyDown instead of moving focus
            ' or pressing dialog buttons.
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Control, Keys.Add, Keys.Subtract, Keys.Back, Keys.Escape, Keys.Enter
                Return True
            Case Keys.Control Or Keys.Left, Keys.Control Or Keys.Right, Keys.Control Or Keys.Up, Keys.Control Or Keys.Down
                Return True
        End Select

        ' Let the base class determine the other keys.
        Return MyBase.IsInputKey(keyData)
    End Function


    ''' <summary>
    ''' Applies keyboard edits to the selected item according to selectedType. Arrows move it by one
    ''' pixel, Control with Left or Right rotates it by 5 degrees, Control with Up or Down resizes
    ''' it, and Backspace deletes it. With nothing selected, only the custom shape tool uses keys:
    ''' Escape cancels and Enter finishes.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        'Handles what to do for key presses associated with display elements.
        If selectedItem < 0 And frmMain.addCustomShapeTool.Checked = False Then
            ' With nothing selected and the custom shape tool off, there is nothing for a key to
            ' act on.
            Exit Sub
        End If

        Dim tempIndex As Integer
        If selectedType = GRAPHIC_TYPE And selectedItem > -1 Then
            'Interpret key presses for graphics items
            Select Case e.KeyData
                'Arrow keys move, Control with arrow keys rotates and resizes, backspace deletes.
                Case Keys.Control Or Keys.Left
                    'Rotate counterclockwise using Control and the left arrow key
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                    Dim thisbounds As RectangleF = curDrgraph.GetBounds()
                    Dim thispoint As New Point(0, 0)
                    ' thispoint is an integer Point, so the centre is rounded to even: bounds X 10
                    ' and width 5 give 12.5, stored as 12. The rotation then turns about that
                    ' rounded centre.
                    thispoint.X = thisbounds.X + thisbounds.Width / 2
                    thispoint.Y = thisbounds.Y + thisbounds.Height / 2
                    ' A negative angle turns counterclockwise on screen because Y grows downward.
                    ' Each press turns the path itself, so repeated presses accumulate rounding in
                    ' its points.
                    matrx.RotateAt(-5, thispoint)
                    curDrgraph.Transform(matrx)
                    matrx.Dispose()
                    Me.Invalidate()
                    frmMain.signalUnsaved(True, frmMain, 1)
                    curDrgraph = Nothing
                Case Keys.Left
                    'Move left using arrow key
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    ' A move left is refused only when the graphic is entirely past the left edge
                    ' (right edge below 1). That exit also skips MyBase.OnKeyDown.
                    Dim thisbounds As RectangleF = curDrgraph.GetBounds()
                    'Don't go all the way off the screen.
                    If (thisbounds.X + thisbounds.Width < 1) Then Exit Sub
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                    matrx.Translate(-1, 0)
                    curDrgraph.Transform(matrx)
                    Me.Invalidate()
                    matrx.Dispose()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Control Or Keys.Right
                    'Rotate clockwise using Control and the right arrow key
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                    Dim thisbounds As RectangleF = curDrgraph.GetBounds()
                    Dim thispoint As New Point(0, 0)
                    thispoint.X = thisbounds.X + thisbounds.Width / 2
                    thispoint.Y = thisbounds.Y + thisbounds.Height / 2
                    matrx.RotateAt(5, thispoint)
                    curDrgraph.Transform(matrx)
                    matrx.Dispose()
                    Me.Invalidate()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Right
                    'Move right using arrow key.
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    ' A move right is refused once the left edge is past Width − 1.
                    Dim thisbounds As RectangleF = curDrgraph.GetBounds()
                    'Block from going off the board
                    If thisbounds.X > Me.Width - 1 Then Exit Sub
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                    matrx.Translate(1, 0)
                    curDrgraph.Transform(matrx)
                    Me.Invalidate()
                    matrx.Dispose()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Up
                    'Move up using arrow key
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    Dim thisBounds As RectangleF = curDrgraph.GetBounds()
                    'Block from going off the board.
                    If thisBounds.Y + thisBounds.Height < 1 Then Exit Sub
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                    matrx.Translate(0, -1)
                    curDrgraph.Transform(matrx)

                    Me.Invalidate()
                    matrx.Dispose()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Down
                    'Move down using arrow key.
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    Dim thisBounds As RectangleF = curDrgraph.GetBounds()
                    'Don't go all the way off the screen.
                    If thisBounds.Y > Me.Height - 1 Then Exit Sub
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                    matrx.Translate(0, 1)
                    curDrgraph.Transform(matrx)
                    Me.Invalidate()
                    matrx.Dispose()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Control Or Keys.Up
                    'Make image bigger using Control and the up arrow key
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    Dim thisBounds As RectangleF = curDrgraph.GetBounds()
                    ' Exit Select, unlike the Exit Sub used in the move cases, still reaches
                    ' MyBase.OnKeyDown.
                    If thisBounds.X + thisBounds.Width < 1 Then Exit Select
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)

                    ' The three appended steps move the bounds centre to the origin, scale, and
                    ' move it back, so the graphic grows about its own centre by 2% per press.
                    ' Example: bounds at (0,0) of size 100×50 with centre (50,25) become (−1,−0.5)
                    ' of size 102×51.
                    matrx.Translate(-(thisBounds.X + thisBounds.Width / 2), -(thisBounds.Y + thisBounds.Height / 2), MatrixOrder.Append)
                    matrx.Scale(1.02, 1.02, Drawing2D.MatrixOrder.Append)
                    matrx.Translate(thisBounds.X + thisBounds.Width / 2, thisBounds.Y + thisBounds.Height / 2, MatrixOrder.Append)
                    curDrgraph.Transform(matrx)
                    Me.Invalidate()

                    matrx.Dispose()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Control Or Keys.Down
                    'Make image smaller using Control and the down arrow key
                    Dim curDrgraph As GraphicsPath = DrawnGraphics.Item(selectedItem)
                    Dim thisBounds As RectangleF = curDrgraph.GetBounds()

                    If thisBounds.X + thisBounds.Width < 1 Then Exit Select
                    Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)

                    matrx.Translate(-(thisBounds.X + thisBounds.Width / 2), -(thisBounds.Y + thisBounds.Height / 2), MatrixOrder.Append)
                    ' 0.98 is not the inverse of 1.02 (1.02 × 0.98 = 0.9996), so a grow followed
                    ' by a shrink leaves the graphic slightly smaller.
                    matrx.Scale(0.98, 0.98, MatrixOrder.Append)
                    matrx.Translate(thisBounds.X + thisBounds.Width / 2, thisBounds.Y + thisBounds.Height / 2, MatrixOrder.Append)
                    curDrgraph.Transform(matrx)
                    Me.Invalidate()

                    matrx.Dispose()
                    curDrgraph = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Back
                    'the backspace key removes a graphic
                    DrawnGraphics.Remove(selectedItem)
                    DrawnGraphicsInfo.Remove(selectedItem)
                    ' selectedItem must be in drawingOrderItem. IndexOf returns -1 for a missing
                    ' ID, and RemoveAt(-1) throws ArgumentOutOfRangeException.
                    tempIndex = drawingOrderItem.IndexOf(selectedItem)
                    drawingOrderItem.RemoveAt(tempIndex)
                    drawingOrderType.RemoveAt(tempIndex)
                    selectedItem = -1
                    selectedType = -1
                    Me.Invalidate()

                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Else

            End Select
            '---------------------------------------------------------------------------------------------------------------
        ElseIf selectedItem > -1 And selectedType = TEXT_TYPE Then
            'Interpret arrow key and other presses for text items
            Dim thePath As Drawing2D.GraphicsPath
            Dim theText As textDisplayData
            thePath = UserTextGraphics.Item(selectedItem)
            theText = UserText.Item(selectedItem)
            Select Case e.KeyData
                'Arrow keys, Control and Backspace
                Case Keys.Control Or Keys.Left
                    'rotate counterclockwise
                    Dim tempRect15 As Rectangle = Rectangle.Ceiling(thePath.GetBounds)
                    theText.RotationAngle -= 5
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect15))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Left
                    'move text left
                    If thePath.GetBounds.X + (thePath.GetBounds.Width) < 2 Then Exit Select
                    ' The bounds are taken before the move so the old area is repainted.
                    Dim tempRect13 As Rectangle = Rectangle.Round(thePath.GetBounds)
                    theText.Location = New Point(theText.Location.X - 1, theText.Location.Y)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect13))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Control Or Keys.Right
                    'rotate clockwise
                    Dim tempRect19 As Rectangle = Rectangle.Ceiling(thePath.GetBounds)
                    theText.RotationAngle += 5
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect19))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Right
                    'move text right.
                    If thePath.GetBounds.X > Me.Width - 2 Then Exit Select
                    Dim tempRect17 As Rectangle = Rectangle.Round(thePath.GetBounds)
                    theText.Location = New Point(theText.Location.X + 1, theText.Location.Y)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect17))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Up
                    'move text up
                    If thePath.GetBounds.Y + (thePath.GetBounds.Height) < 2 Then Exit Select
                    Dim tempRect25 As Rectangle = Rectangle.Round(thePath.GetBounds)
                    theText.Location = New Point(theText.Location.X, theText.Location.Y - 1)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect25))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Down
                    'move text down
                    If thePath.GetBounds.Y > Me.Height - 2 Then Exit Select
                    Dim tempRect24 As Rectangle = Rectangle.Round(thePath.GetBounds)
                    theText.Location = New Point(theText.Location.X, theText.Location.Y + 1)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect24))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Control Or Keys.Down
                    'make text smaller
                    If theText.Font.Size < 2 Then Exit Sub
                    Dim tempRect14 As Rectangle = Rectangle.Ceiling(thePath.GetBounds)
                    Dim tempFont As Font = theText.Font
                    ' Sizes below 2 exit before this point, so a press can go no lower than 1
                    ' point. The Font constructor throws for a size of zero or less.
                    theText.Font = New Font(tempFont.FontFamily, tempFont.Size - 1, tempFont.Style)
                    ' The replaced font is disposed only after the new one has been built from its
                    ' family, size and style.
                    tempFont.Dispose()
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect14))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '---
                Case Keys.Control Or Keys.Up
                    'make text bigger
                    Dim tempRect16 As Rectangle = Rectangle.Ceiling(thePath.GetBounds)
                    Dim tempFont2 As Font = theText.Font
                    theText.Font = New Font(tempFont2.FontFamily, tempFont2.Size + 1, tempFont2.Style)
                    tempFont2.Dispose()
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect16))
                    frmMain.signalUnsaved(True, frmMain, 1)
                '--
                Case Keys.Back
                    'delete text
                    Dim tempRect18 As Rectangle = Rectangle.Ceiling(thePath.GetBounds)
                    ' deleteText removes the path, so the repaint area is taken from the path's
                    ' bounds beforehand.
                    deleteText(selectedItem)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect18))
                    frmMain.signalUnsaved(True, frmMain, 1)
            End Select
            theText = Nothing
        ElseIf selectedType = HUB_TYPE And selectedItem > -1 Then
            If myModelType = PICTOGRAM_TYPE Then
                'Interpret key presses for bac icons
                Dim theHubData As BoxArrowHubData = myHubs.Item(selectedItem)
                Select Case e.KeyData
                    Case Keys.Control Or Keys.Left
                        'Rotate counterclockwise using Control and the left arrow key
                        theHubData.RotateCounterClockwise()
                        Me.Invalidate(frmMain.EvenBiggerRectangle(theHubData.BoundingRectangle))
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Left
                        'Move hub left with arrow button.
                        If theHubData.Location.X + theHubData.Image.Width < 1 Then
                            Exit Select
                        End If
                        theHubData.Location = New Point(theHubData.Location.X - 1, theHubData.Location.Y)
                        ' Location, all four PointSet corners and BoundingRectangle shift by the
                        ' same pixel, which keeps the drawn image and its selection frame
                        ' together.
                        Dim tempPoint() As Point = theHubData.PointSet
                        For tempInt As Integer = 0 To 3
                            tempPoint(tempInt).X -= 1
                        Next
                        theHubData.PointSet = tempPoint
                        Me.Invalidate(frmMain.EvenBiggerRectangle(theHubData.BoundingRectangle))
                        Dim tempRect20 As Rectangle = theHubData.BoundingRectangle
                        tempRect20.X -= 1
                        theHubData.BoundingRectangle = tempRect20
                        frmMain.signalUnsaved(True, frmMain, 0)
                        theHubData = Nothing
                    Case Keys.Control Or Keys.Right
                        'Rotate clockwise using Control and the right arrow key
                        theHubData.RotateClockwise()
                        Me.Invalidate(frmMain.SlightlyBiggerRectangle(theHubData.BoundingRectangle))
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Right
                        'Move hub right with arrow button.
                        If theHubData.Location.X > Me.Width - 1 Then
                            Exit Select
                        End If
                        theHubData.Location = New Point(theHubData.Location.X + 1, theHubData.Location.Y)
                        Dim tempPoint2() As Point = theHubData.PointSet
                        For tempInt2 As Integer = 0 To 3
                            tempPoint2(tempInt2).X += 1
                        Next
                        theHubData.PointSet = tempPoint2
                        Me.Invalidate(frmMain.SlightlyBiggerRectangle(theHubData.BoundingRectangle))
                        Dim tempRect21 As Rectangle = theHubData.BoundingRectangle
                        tempRect21.X += 1
                        theHubData.BoundingRectangle = tempRect21
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Up
                        'Move hub up with arrow button.
                        If theHubData.Location.Y + theHubData.Image.Height < 1 Then
                            Exit Select
                        End If
                        theHubData.Location = New Point(theHubData.Location.X, theHubData.Location.Y - 1)
                        Dim tempPoint3() As Point = theHubData.PointSet
                        For tempInt3 As Integer = 0 To 3
                            tempPoint3(tempInt3).Y -= 1
                        Next
                        theHubData.PointSet = tempPoint3
                        Me.Invalidate(frmMain.SlightlyBiggerRectangle(theHubData.BoundingRectangle))
                        Dim tempRect22 As Rectangle = theHubData.BoundingRectangle
                        tempRect22.Y -= 1
                        theHubData.BoundingRectangle = tempRect22
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Down
                        'Move hub down with arrow button.
                        If theHubData.Location.Y > Me.Height - 1 Then
                            Exit Select
                        End If
                        theHubData.Location = New Point(theHubData.Location.X, theHubData.Location.Y + 1)
                        Dim tempPoint4() As Point = theHubData.PointSet
                        For tempInt4 As Integer = 0 To 3
                            tempPoint4(tempInt4).Y += 1
                        Next
                        theHubData.PointSet = tempPoint4
                        Me.Invalidate(frmMain.SlightlyBiggerRectangle(theHubData.BoundingRectangle))
                        Dim tempRect23 As Rectangle = theHubData.BoundingRectangle
                        tempRect23.Y += 1
                        theHubData.BoundingRectangle = tempRect23
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Control Or Keys.Up
                        'Make hub bigger
                        theHubData.Enlarge()
                        Me.Invalidate()
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Control Or Keys.Down
                        'Make hub smaller
                        theHubData.Shrink()
                        Me.Invalidate()
                        theHubData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Keys.Back
                        'remove the selected hub with the backspace key
                        Dim tempRect20 As Rectangle = myHubs.Item(selectedItem).BoundingRectangle
                        myHubs.Remove(selectedItem)
                        Dim tempInt3 As Integer = drawingOrderItem.IndexOf(selectedItem)
                        drawingOrderItem.RemoveAt(tempInt3)
                        drawingOrderType.RemoveAt(tempInt3)
                        selectedType = -1
                        selectedItem = -1
                        Me.Invalidate(frmMain.SlightlyBiggerRectangle(tempRect20))
                        frmMain.signalUnsaved(True, frmMain, 0)
                    Case Else
                        'Skip.
                End Select
            Else
                Dim theHub As BoxArrowHubData = myHubs.Item(selectedItem)
                ' tempRect4 holds the hub's path area before any change and is used to repaint the
                ' old position.
                Dim tempRect4 As Rectangle = Rectangle.Ceiling(myHubsGraphics(selectedItem).GetBounds())
                Select Case e.KeyData
                    Case Keys.Left
                        'Move hub left with arrow button.
                        If myHubsGraphics(selectedItem).GetBounds.Location.X + (myHubsGraphics(selectedItem).GetBounds.Width) < 2 Then
                            Exit Select
                        End If
                        theHub.Location = New Point(theHub.Location.X - 1, theHub.Location.Y)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect4))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Right
                        'Move hub right with arrow button.
                        If myHubsGraphics(selectedItem).GetBounds.Location.X > Me.Width - 2 Then
                            Exit Select
                        End If
                        theHub.Location = New Point(theHub.Location.X + 1, theHub.Location.Y)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect4))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Control Or Keys.Right
                        'Rotate clockwise using Control and the right arrow key
                        Dim theData As BoxArrowHubData = myHubs.Item(selectedItem)
                        theData.RotationAngle += 5
                        Me.Invalidate(frmMain.EvenBiggerRectangle(Rectangle.Ceiling(myHubsGraphics(theData.HubID).GetBounds())))
                        theData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Control Or Keys.Left
                        'Rotate counterclockwise using Control and the left arrow key
                        Dim theData As BoxArrowHubData = myHubs.Item(selectedItem)
                        theData.RotationAngle -= 5
                        Me.Invalidate(frmMain.EvenBiggerRectangle(Rectangle.Ceiling(myHubsGraphics(theData.HubID).GetBounds())))
                        theData = Nothing
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Down
                        'Move hub down with arrow button.
                        If myHubsGraphics(selectedItem).GetBounds.Location.Y > Me.Height - 2 Then
                            Exit Select
                        End If
                        theHub.Location = New Point(theHub.Location.X, theHub.Location.Y + 1)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect4))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Up
                        'Move hub up with arrow button.
                        If myHubsGraphics(selectedItem).GetBounds.Location.Y + (myHubsGraphics(selectedItem).GetBounds.Height) < 2 Then
                            Exit Select
                        End If
                        theHub.Location = New Point(theHub.Location.X, theHub.Location.Y - 1)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect4))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Control Or Keys.Up
                        'Make hub bigger using Control and the up arrow key
                        Dim wid As Integer = theHub.Width
                        Dim hgt As Integer = theHub.Height
                        ' Ceiling makes every press grow a side by at least one pixel: 10 × 1.05 =
                        ' 10.5 becomes 11.
                        theHub.Width = Math.Ceiling(wid * 1.05)
                        theHub.Height = Math.Ceiling(hgt * 1.05)
                        ' Half the growth is subtracted to keep the centre in place. The result is
                        ' a Double that is rounded to even when converted for the Point: X 40 with
                        ' growth 1 gives 39.5, stored as 40.
                        theHub.Location = New Point(theHub.Location.X - (theHub.Width - wid) / 2, theHub.Location.Y - (theHub.Height - hgt) / 2)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(Rectangle.Ceiling(myHubsGraphics(selectedItem).GetBounds)))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Control Or Keys.Down
                        'Make hub smaller
                        Dim wid As Integer = theHub.Width
                        Dim hgt As Integer = theHub.Height
                        ' Ceiling stops a side of 19 pixels or less from shrinking: 19 × 0.95 =
                        ' 18.05, which rounds back up to 19. A side of 20 goes to 19.
                        theHub.Width = Math.Ceiling(wid * 0.95)
                        theHub.Height = Math.Ceiling(hgt * 0.95)
                        theHub.Location = New Point(theHub.Location.X - (theHub.Width - wid) / 2, theHub.Location.Y - (theHub.Height - hgt) / 2)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect4))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Keys.Back
                        ' deleteHub also removes every connection attached to the hub.
                        deleteHub(selectedItem)
                        Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect4))
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Else
                End Select
                theHub = Nothing
            End If
        ElseIf selectedType = CONNECTION_TYPE And selectedItem > -1 Then
            Select Case e.KeyData
                Case Keys.Back
                    ' deleteConnection also removes the connection's anchor points and its entries
                    ' in both hubs.
                    deleteConnection(selectedItem)
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Else
                    'Skip
            End Select
        ElseIf selectedType = ANCHOR_TYPE And selectedItem > -1 Then
            Select Case e.KeyData
                Case Keys.Left
                    'Move the anchor point left with the arrow key
                    Dim theAnchor As BoxArrowAnchorInfo = myAnchorPoints(selectedItem)
                    ' Anchor points stop 2 pixels short of the left and top edges, and of the
                    ' right and bottom edges.
                    If theAnchor.Location.X < 2 Then
                        Exit Select
                    End If
                    Dim tempRect9 As Rectangle = theAnchor.Bounds
                    theAnchor.Location = New Point(theAnchor.Location.X - 1, theAnchor.Location.Y)
                    ' updateConnection rebuilds the line through the moved point.
                    updateConnection(theAnchor.ConnectionID)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect9))
                    theAnchor = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Right
                    'Move the anchor point right with the arrow key
                    Dim theAnchor As BoxArrowAnchorInfo = myAnchorPoints(selectedItem)
                    If theAnchor.Location.X > Me.Width - 2 Then
                        Exit Select
                    End If
                    Dim tempRect10 As Rectangle = theAnchor.Bounds
                    theAnchor.Location = New Point(theAnchor.Location.X + 1, theAnchor.Location.Y)
                    updateConnection(theAnchor.ConnectionID)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect10))
                    theAnchor = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Down
                    'Move the anchor point down with the arrow key
                    Dim theAnchor As BoxArrowAnchorInfo = myAnchorPoints(selectedItem)
                    If theAnchor.Location.Y > Me.Height - 2 Then
                        Exit Select
                    End If
                    Dim tempRect11 As Rectangle = theAnchor.Bounds
                    theAnchor.Location = New Point(theAnchor.Location.X, theAnchor.Location.Y + 1)
                    updateConnection(theAnchor.ConnectionID)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect11))
                    theAnchor = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Up
                    'Move the anchor point up with the arrow key
                    Dim theAnchor As BoxArrowAnchorInfo = myAnchorPoints(selectedItem)
                    If theAnchor.Location.Y < 2 Then
                        Exit Select
                    End If
                    Dim tempRect12 As Rectangle = theAnchor.Bounds
                    theAnchor.Location = New Point(theAnchor.Location.X, theAnchor.Location.Y - 1)
                    updateConnection(theAnchor.ConnectionID)
                    Me.Invalidate(frmMain.EvenBiggerRectangle(tempRect12))
                    theAnchor = Nothing
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Keys.Back
                    deleteAnchor(selectedItem)
                    frmMain.signalUnsaved(True, frmMain, 1)
                Case Else
                    'Skip.
            End Select
        Else
            If frmMain.addCustomShapeTool.Checked = True Then
                'Do custom shape processes here.
                Select Case e.KeyData
                    Case Keys.Escape
                        'Cancel shape creation.
                        newCustomShape = New ArrayList
                        frmMain.addCustomShapeTool.Checked = False
                    Case Keys.Enter
                        'End shape creation.  Add the last segment and create the shape.
                        newCustomShape.Add(New Point(cursorEndX, cursorEndY))
                        pathToAdd = New Drawing2D.GraphicsPath
                        dataToAdd = New graphicsData
                        ' Fewer than three vertices, the Enter point included, cannot form a
                        ' polygon, so the tool is switched off without adding a shape.
                        If newCustomShape.Count < 3 Then
                            frmMain.addCustomShapeTool.Checked = False
                        Else
                            ' ToArray with the type of the first element unboxes the ArrayList
                            ' into a Point array. At least three points exist here, the point
                            ' added for Enter included.
                            Dim pointSet() As Point = CType(newCustomShape.ToArray(newCustomShape.Item(0).GetType()), Point())
                            pathToAdd.AddPolygon(pointSet)
                            dataToAdd.FillColor = frmMain.shapeFillColor
                            dataToAdd.FillStyle = frmMain.shapeFillStyle
                            If frmMain.shapeFillTexture IsNot Nothing Then dataToAdd.FillImage = CType(frmMain.shapeFillTexture.Clone(), Image)
                            dataToAdd.EdgeColor = frmMain.shapeBorderColor
                            dataToAdd.EdgeStyle = frmMain.shapeBorderStyle
                            dataToAdd.EdgeWidth = frmMain.shapeBorderWidth
                            dataToAdd.IsShape = True

                            ' SortedList.Add throws ArgumentException if this ID is already a key.
                            DrawnGraphicsInfo.Add(dataToAdd.GraphicID, dataToAdd)
                            DrawnGraphics.Add(dataToAdd.GraphicID, pathToAdd)
                            drawingOrderItem.Add(dataToAdd.GraphicID)
                            drawingOrderType.Add(GRAPHIC_TYPE)
                            frmMain.signalUnsaved(True, frmMain, 1)
                        End If
                        newCustomShape = New ArrayList
                        Me.Refresh()
                        frmMain.signalUnsaved(True, frmMain, 1)
                    Case Else

                End Select
            End If
        End If

        MyBase.OnKeyDown(e)
    End Sub

#Region "Drag and Drop Handlers"

    ' Display the icon on the display control.
    Protected Overrides Sub OnDragDrop(ByVal drgevent As System.Windows.Forms.DragEventArgs)
        'This handles what to do if something is dragged and dropped when dragging from the icon list
        If draggingImage Then draggingImage = False
        ' Don't tell the DragObject how to render the feedback anymore.
        RemoveHandler m_dragObject.GiveFeedback, _
            AddressOf DropTargetControl_GiveFeedback

        Dim srcDrgSrc As New ChildDragSource
        ' m_dragObject is disposed before this handler returns, so its image is cloned for every
        ' object that keeps it.
        srcDrgSrc.BackgroundImage = CType(m_dragObject.Image.Clone(), Image)
        srcDrgSrc.isEcosystem = m_dragObject.isEcosystem
        srcDrgSrc.Text = m_dragObject.Text

        ' Cancel returns at once, before MyBase.OnDragDrop and the recent-icon handling later in
        ' this handler.
        If frmMain.settingBackground = True Then
            'set background and exit

            frmMain.settingBackground = False

            Dim resp As MsgBoxResult = MsgBox("This will replace the background image of the current display.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, frmMain.modelName)
            If resp = MsgBoxResult.Cancel Then Exit Sub

            Me.BackgroundImage = CType(m_dragObject.Image.Clone(), Image)

            'Not setting a background--make new HUB if correct MODELTYPE
        Else
            If myModelType = PICTOGRAM_TYPE Then
                'Icon Walkthrough style model type
                Dim locationOnForm As Point = Me.PointToClient(New Point(drgevent.X, drgevent.Y))
                ' Drag coordinates are in screen space. After PointToClient, the image is centred
                ' on the drop point: a 40×30 image dropped at client (100,100) gets Location
                ' (80,85).
                locationOnForm.X -= m_dragObject.Image.Size.Width / 2
                locationOnForm.Y -= m_dragObject.Image.Size.Height / 2
                Dim newHub As New BoxArrowHubData(False)
                newHub.SavedImage = CType(m_dragObject.Image.Clone(), Image)
                newHub.Location = locationOnForm
                newHub.Image = CType(m_dragObject.Image.Clone(), Image)
                ' A HubID of 0 marks an icon taken from the icon list, which gets a fresh ID. A
                ' nonzero ID, as set when a placed icon is dragged in OnMouseMove, is reused.
                If m_dragObject.HubID = 0 Then
                    newHub.HubID = frmMain.PullNewID ' add new hub and ID that is unique.
                Else
                    newHub.HubID = m_dragObject.HubID
                End If

                newHub.Text = m_dragObject.Text.Clone
                ' The bounding rectangle is a square whose side is the larger image side plus 5,
                ' centred on the image. Example: a 40×30 image at (80,85) gives side 45 and a
                ' square at (78,78), because 77.5 is rounded to even for both X and Y.
                Dim maxDim As Integer = Math.Max(newHub.Image.Width, newHub.Image.Height) + 5
                newHub.BoundingRectangle = New Rectangle(newHub.Location.X - (maxDim - newHub.Image.Width) / 2, newHub.Location.Y - (maxDim - newHub.Image.Height) / 2, maxDim, maxDim)
                ' DragObject corners are relative to the image's top-left. Adding the drop
                ' location turns them into canvas coordinates for DrawImage in OnPaint.
                For ii As Int32 = 0 To 3 Step 1
                    newHub.PointSet(ii).X = m_dragObject.PointSet(ii).X + locationOnForm.X
                    newHub.PointSet(ii).Y = m_dragObject.PointSet(ii).Y + locationOnForm.Y
                Next
                newHub.Scale = m_dragObject.Scale 'can make this 1...least resolution
                newHub.RotationAngle = m_dragObject.Orientation

                newHub.RefreshImage(1)
                myHubs.Add(newHub.HubID, newHub)
                myHubsGraphics.Add(newHub.HubID, New Drawing2D.GraphicsPath())
                'Add to list of active IDs for this current model.
                frmMain.activeIDList.Add(newHub.HubID)
                'create hub by type and then set ID associated with a path.
                selectedItem = newHub.HubID
                selectedType = HUB_TYPE
                drawingOrderType.Add(HUB_TYPE)
                drawingOrderItem.Add(newHub.HubID)
                System.Windows.Forms.Application.DoEvents()
                m_dragObject.Dispose()
                'Make sure the icon remains as the active tool.
                frmMain.theSelectTool.Checked = True
            Else
                'Otherwise, box-arrow style model type.  Bring up a dialog that asks for the type of hub 
                'placed (IF it isn't a custom image) and, thus, its corresponding graphics path
                'First, ask for the text name of the hub
                Dim insertText As New dialogText
                Dim resp As DialogResult = insertText.ShowDialog
                ' StrComp returns -1, 0 or 1. A result below 1 means the name sorts at or before a
                ' single space, so a lone space is refused as a name.
                If resp <> DialogResult.OK Or StrComp(insertText.TextBox1.Text, " ") < 1 Then
                    Exit Sub
                End If
                'THEN Ask what kind of Box-Arrow type to make.
                Dim hubInsert As New dialogHubType
                Dim resp2 As DialogResult = hubInsert.ShowDialog
                If resp2 <> DialogResult.OK Then
                    Exit Sub
                End If
                'Continue with the normal process, but with additional ShowImage value and 
                'correct icons if it is a pre-determined icon.
                Dim locationOnForm As Point = Me.PointToClient(New Point(drgevent.X, drgevent.Y))
                locationOnForm.X -= m_dragObject.Image.Size.Width / 2
                locationOnForm.Y -= m_dragObject.Image.Size.Height / 2
                Dim newHub As New BoxArrowHubData(False)
                newHub.HubID = m_dragObject.HubID
                myHubs.Add(newHub.HubID, newHub)
                myHubsGraphics.Add(newHub.HubID, New Drawing2D.GraphicsPath())
                newHub.Location = New Point(locationOnForm.X, locationOnForm.Y)
                newHub.Scale = m_dragObject.Scale 'can make this 1...least resolution
                newHub.RotationAngle = m_dragObject.Orientation
                newHub.HubType = hubInsert.hubTypeList.Items(hubInsert.hubTypeList.SelectedIndex)
                newHub.SavedImage = CType(m_dragObject.Image.Clone(), Image)
                newHub.Image = CType(m_dragObject.Image.Clone(), Image)
                newHub.ShowImage = True
                drawingOrderItem.Add(newHub.HubID)
                drawingOrderType.Add(HUB_TYPE)
                newHub.Text = insertText.TextBox1.Text.Clone
                selectedItem = newHub.HubID
                selectedType = HUB_TYPE
                ' UpdateHubPath does nothing for an ID with no myHubsGraphics entry, so the empty
                ' path added earlier must already exist at this call.
                UpdateHubPath(newHub.HubID)
                Me.Invalidate()
                insertText.Dispose()
                hubInsert.Dispose()
                frmMain.activeIDList.Add(m_dragObject.HubID)
                frmMain.ClearToolBar()
                frmMain.theSelectTool.Checked = True

            End If

        End If
        frmMain.CheckOffScreen()
        System.Windows.Forms.Application.DoEvents()
        m_dragObject.Dispose()
        ' Recently used icons are two parallel lists, recentIcons and recentNames, matched by
        ' text. A name already present is not added again and the unused copy is disposed. Past 20
        ' entries, the oldest is dropped from both lists.
        If Not frmMain.recentNames.Contains(srcDrgSrc.Text) Then
            'Add to the recently used icons
            frmMain.recentIcons.Add(srcDrgSrc)
            frmMain.recentNames.Add(srcDrgSrc.Text)
            If frmMain.recentIcons.Count > 20 Then
                frmMain.recentIcons.RemoveAt(0)
                frmMain.recentNames.RemoveAt(0)
            End If
            frmMain.recentForm.refreshIcons()
        Else
            srcDrgSrc.Dispose()
        End If
        MyBase.OnDragDrop(drgevent)
        Me.Invalidate()
        frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
    End Sub

    ' Accept all data objects of the expected type.
    Protected Overrides Sub OnDragEnter(ByVal drgevent As System.Windows.Forms.DragEventArgs)
        ' See if this is a good type.
        If drgevent.Data.GetDataPresent(GetType(DragObject)) Then
            ' It's good.  Use it.
            m_dragObject = CType(drgevent.Data.GetData( _
                GetType(DragObject)), DragObject)

            ' Make the Dragobject raise its GiveFeedback event.
            AddHandler m_dragObject.GiveFeedback, _
                AddressOf DropTargetControl_GiveFeedback

            ' Let the drop happen here.
            drgevent.Effect = DragDropEffects.Copy
        Else
            ' It's not something we can drop here.
            m_dragObject = Nothing
            ' Any other data is refused and m_dragObject is cleared, so a drop completes only for
            ' a DragObject.
            drgevent.Effect = DragDropEffects.None
        End If

        MyBase.OnDragEnter(drgevent)
    End Sub

    ' The drag left the display area. Remove the feedback.
    Protected Overrides Sub OnDragLeave(ByVal e As System.EventArgs)
        ' The feedback handler is detached when the drag leaves. OnDragEnter attaches it again if
        ' the drag comes back.
        If m_dragObject IsNot Nothing Then
            RemoveHandler m_dragObject.GiveFeedback, _
                AddressOf DropTargetControl_GiveFeedback
        End If

        MyBase.OnDragLeave(e)
    End Sub

#End Region 'Handle Dragging and Dropping

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        'Handles what happens when any mouse button is pressed on the visualdisplay.
        If e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.theSelectTool.Checked _
            And ((selectedType = GRAPHIC_TYPE) And (selectedItem > -1)) _
            And (frmMain.mNWRect.Contains(e.Location) _
            Or frmMain.mNERect.Contains(e.Location) Or frmMain.mSWRect.Contains(e.Location) _
            Or frmMain.mSERect.Contains(e.Location)) Then
            Dim gp As Drawing2D.GraphicsPath = DrawnGraphics(selectedItem)
            If frmMain.mNWRect.Contains(e.Location) Then
                ' NW selected
                frmMain.mNWSelected = True
                ' For a resize, offsetX and offsetY hold the gap between the painted selection
                ' frame and the graphic's bounds at the grabbed corner. OnMouseMove adds or
                ' subtracts them so the corner follows the handle rather than the cursor.
                offsetX = gp.GetBounds.X - selectBox.Location.X
                offsetY = gp.GetBounds.Y - selectBox.Location.Y
            ElseIf frmMain.mNERect.Contains(e.Location) Then
                ' NE selected
                frmMain.mNESelected = True
                offsetX = selectBox.Right - gp.GetBounds.Right
                offsetY = gp.GetBounds.Y - selectBox.Location.Y
            ElseIf frmMain.mSWRect.Contains(e.Location) Then
                ' SW selected
                frmMain.mSWSelected = True
                offsetX = gp.GetBounds.X - selectBox.Location.X
                offsetY = selectBox.Bottom - gp.GetBounds.Bottom
            ElseIf frmMain.mSERect.Contains(e.Location) Then
                ' SE selected
                frmMain.mSESelected = True
                offsetX = selectBox.Right - gp.GetBounds.Right
                offsetY = selectBox.Bottom - gp.GetBounds.Bottom
            End If
            isResizing = True
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.theSelectTool.Checked _
            And ((selectedType = HUB_TYPE) And (selectedItem > -1)) _
            And (frmMain.mNWRect.Contains(e.Location) _
            Or frmMain.mNERect.Contains(e.Location) Or frmMain.mSWRect.Contains(e.Location) _
            Or frmMain.mSERect.Contains(e.Location)) Then

            Dim theHub As BoxArrowHubData = myHubs(selectedItem)
            If frmMain.mNWRect.Contains(e.Location) Then
                ' NW selected
                frmMain.mNWSelected = True
                ' For a box-arrow hub the same gaps are measured against hubRect and the hub's
                ' Location and size.
                offsetX = theHub.Location.X - hubRect.Location.X
                offsetY = theHub.Location.Y - hubRect.Location.Y
            ElseIf frmMain.mNERect.Contains(e.Location) Then
                ' NE selected
                frmMain.mNESelected = True
                offsetX = hubRect.Location.X + hubRect.Width - (theHub.Location.X + theHub.Width)
                offsetY = theHub.Location.Y - hubRect.Location.Y
            ElseIf frmMain.mSWRect.Contains(e.Location) Then
                ' SW selected
                frmMain.mSWSelected = True
                offsetX = theHub.Location.X - hubRect.Location.X
                offsetY = (hubRect.Location.Y + hubRect.Height) - (theHub.Location.Y + theHub.Height)
            ElseIf frmMain.mSERect.Contains(e.Location) Then
                ' SE selected
                frmMain.mSESelected = True
                offsetX = (hubRect.Location.X + hubRect.Width) - (theHub.Location.X + theHub.Width)
                offsetY = (hubRect.Location.Y + hubRect.Height) - (theHub.Location.Y + theHub.Height)
            End If
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.theSelectTool.Checked Then
            'Check to see if the mouse located on an object.
            'Will first check z-order (reverse order) then look for the highest z-order item pointed in.
            'Tests for anchor points first as these objects appear to be on top of others.  Never go over another anchor point.
            Dim reDo As Boolean = True
            selectedItem = -1
            selectedType = -1
            ' The Do loop runs at most once, because reDo is cleared at its end. It exists so that
            ' Exit Do can leave the nested For loops from any hit and skip the remaining tests.
            Do While reDo = True
                'Test for a point being clicked on first.
                Dim ii, jj As Integer
                ' Anchor points are tested before everything else, so a point on a connection wins
                ' over the line beneath it.
                For jj = 0 To myAnchorPoints.Count - 1 Step 1
                    ii = myAnchorPoints.Keys.Item(jj)
                    If myAnchorPoints.Item(ii).Bounds.Contains(New Point(e.X, e.Y)) Then
                        selectedItem = ii
                        selectedType = ANCHOR_TYPE
                        Me.Cursor = Cursors.Cross
                        reDo = False
                        Exit Do
                    End If
                Next
                ' OnPaint draws in list order, so walking the list backwards finds the topmost
                ' item first.
                For ii = drawingOrderItem.Count - 1 To 0 Step -1
                    jj = drawingOrderItem.Item(ii)
                    ' Lines are hit on their outline using Pens.Red, which is one pixel wide.
                    ' Shapes are also hit anywhere inside their fill area.
                    If drawingOrderType.Item(ii) = GRAPHIC_TYPE AndAlso ((DrawnGraphics.Item(jj).IsOutlineVisible(e.X, e.Y, System.Drawing.Pens.Red)) Or (DrawnGraphicsInfo.Item(jj).IsShape And DrawnGraphics.Item(jj).IsVisible(e.X, e.Y))) Then
                        selectedItem = jj
                        selectedType = GRAPHIC_TYPE
                        frmMain.graphicsForm.FillSelection(DrawnGraphicsInfo.Item(selectedItem))
                        ' The press point is the reference for dragging; OnMouseMove moves the
                        ' graphic by the change from it.
                        sStartX = e.X
                        sStartY = e.Y
                        reDo = False
                        Exit Do
                    ElseIf drawingOrderType.Item(ii) = TEXT_TYPE AndAlso UserTextGraphics.Item(jj).IsVisible(e.X, e.Y) Then
                        selectedItem = jj
                        selectedType = TEXT_TYPE
                        ' The grab offset keeps the same point of the text under the cursor while
                        ' it is dragged.
                        offsetX = e.X - UserText(selectedItem).Location.X
                        offsetY = e.Y - UserText(selectedItem).Location.Y
                        reDo = False
                        Exit Do
                    ElseIf drawingOrderType.Item(ii) = HUB_TYPE And myModelType <> PICTOGRAM_TYPE AndAlso myHubsGraphics.Item(jj).IsVisible(e.X, e.Y) Then
                        selectedItem = jj
                        selectedType = HUB_TYPE
                        offsetX = e.X - myHubs(selectedItem).Location.X
                        offsetY = e.Y - myHubs(selectedItem).Location.Y
                        reDo = False
                        Exit Do
                    ElseIf drawingOrderType.Item(ii) = HUB_TYPE And myModelType = PICTOGRAM_TYPE Then
                        ' Walkthrough icons are hit-tested on their square BoundingRectangle
                        ' rather than on a path.
                        Dim tempRect As Rectangle = myHubs.Item(jj).BoundingRectangle
                        Dim tempRect2 As New Rectangle(e.X, e.Y, 1, 1)
                        If tempRect.IntersectsWith(tempRect2) Then
                            selectedItem = jj
                            selectedType = HUB_TYPE
                            reDo = False
                            Exit Do
                        End If
                    ElseIf drawingOrderType.Item(ii) = CONNECTION_TYPE AndAlso myConnections(jj).IsOutlineVisible(e.X, e.Y, Pens.Red) Then
                        selectedItem = jj
                        selectedType = CONNECTION_TYPE
                        reDo = False
                        Exit Do
                    End If
                Next
                reDo = False
            Loop
            '----------------------
            'process if the add line or pencil tool is active.
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And (frmMain.theLineTool.Checked Or frmMain.mPencilTool.Checked) Then
            'Start drawing the new line.
            newEdgeColor = frmMain.lineColor
            newEdgeStyle = frmMain.lineStyle
            newEdgeWidth = frmMain.lineWidth
            newFillColor = Color.Transparent
            newIsShape = False
            newStart = frmMain.lineStart
            newEnd = frmMain.lineEnd
            sStartX = e.X
            sStartY = e.Y
            ' The preview path starts empty for each new line or pencil stroke.
            cursorGraphics.Reset()
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.addCustomShapeTool.Checked Then
            'Start drawing the new user-defined shape
            'Do line segments
            newEdgeColor = frmMain.shapeBorderColor
            newEdgeStyle = frmMain.shapeBorderStyle
            newEdgeWidth = frmMain.shapeBorderWidth
            newFillColor = frmMain.shapeFillColor
            newIsShape = True
            ' Each left click adds a vertex. cursorStart marks the latest vertex, from which the
            ' preview line runs to the cursor.
            newCustomShape.Add(New Point(e.X, e.Y))
            cursorStartX = e.X
            cursorStartY = e.Y
            Me.Invalidate()
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And ((frmMain.theEllipseTool.Checked) Or (frmMain.theRectangleTool.Checked)) Then
            'Start drawing the shape being added.
            sStartX = e.X
            sStartY = e.Y
            newEdgeColor = frmMain.shapeBorderColor
            newEdgeStyle = frmMain.shapeBorderStyle
            newEdgeWidth = frmMain.shapeBorderWidth
            newFillColor = frmMain.shapeFillColor
            newIsShape = True
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.addHubTool.Checked Then
            'Get the text, then icon, for the new hub
            Dim insertText As New dialogText
            Dim resp As DialogResult = insertText.ShowDialog
            ' The same StrComp test as on drop refuses a name that sorts at or before a single
            ' space.
            If resp <> DialogResult.OK Or StrComp(insertText.TextBox1.Text, " ") < 1 Then
                Exit Sub
            End If
            Dim hubInsert As New dialogHubType
            Dim resp2 As DialogResult = hubInsert.ShowDialog
            If resp2 <> DialogResult.OK Then
                Exit Sub
            End If

            Dim newHub As New BoxArrowHubData(True)
            newHub.HubType = hubInsert.hubTypeList.Items(hubInsert.hubTypeList.SelectedIndex)
            myHubs.Add(newHub.HubID, newHub)
            myHubsGraphics.Add(newHub.HubID, New Drawing2D.GraphicsPath())
            drawingOrderItem.Add(newHub.HubID)
            drawingOrderType.Add(HUB_TYPE)
            newHub.Text = insertText.TextBox1.Text.Clone
            newHub.ShowImage = False
            newHub.Location = New Point(e.X, e.Y)
            UpdateHubPath(newHub.HubID)
            frmMain.ClearToolBar()
            frmMain.theSelectTool.Checked = True
            selectedItem = newHub.HubID
            selectedType = HUB_TYPE
            Me.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)

            insertText.Dispose()
            hubInsert.Dispose()
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.addConnectTool.Checked Then
            '---------------------------------------------------------------------------------
            'PROCESSES IF ADD CONNECTION TOOL IS ACTIVE
            'Start trying to add a connection.
            'First identify if there is a hub below the cursor. If so, that will be the first point to connect to. If there is none,
            'then there is no connection added.
            For i As Integer = drawingOrderItem.Count - 1 To -1 Step -1  'Allow non-item click to leave function.
                ' The loop runs one step past the first item, to i = -1, which stands for a click
                ' on no hub. The selection is cleared and the loop ends.
                If i = -1 Then
                    selectedItem = -1
                    selectedType = -1
                    Me.Refresh()
                    Exit For
                End If
                Dim tempInt2 As Integer = drawingOrderItem(i)
                If drawingOrderType.Item(i) = GRAPHIC_TYPE Then Continue For    'Graphics are N/A
                If drawingOrderType.Item(i) = TEXT_TYPE Then Continue For    'Text is N/A
                ' The first click on a hub selects it as the start. A later click on another hub
                ' makes the connection.
                If drawingOrderType.Item(i) = HUB_TYPE AndAlso myHubsGraphics(tempInt2).IsVisible(e.X, e.Y) And selectedItem < 0 Then
                    'Register first hub location...we are adding a connection to it.
                    selectedItem = tempInt2
                    selectedType = HUB_TYPE
                    Me.Invalidate(frmMain.EvenBiggerRectangle(Rectangle.Ceiling(myHubsGraphics(tempInt2).GetBounds())))
                    Exit For 'don't look for other items.
                ElseIf drawingOrderType.Item(i) = HUB_TYPE AndAlso myHubsGraphics(tempInt2).IsVisible(e.X, e.Y) And selectedItem > -1 Then
                    'If the first show isn't the first point, then add the connection information to the bac icons.
                    'If the items are the same, then simply exit the subroutine.
                    If selectedItem = tempInt2 Or myHubs(selectedItem).ConnectedHubs.Contains(tempInt2) Then Exit Sub
                    ' A hub is not joined to itself or to a hub already in its ConnectedHubs; in
                    ' those cases the click does nothing.
                    Dim connectInfo As New BoxArrowConnectInfo(selectedItem, drawingOrderItem(i))
                    'Need to SignalUnsaved  since a connection was added which is a "screen" change.
                    frmMain.signalUnsaved(True, frmMain, 1)
                    Exit For
                End If
            Next i
            '-----------------------
            'PROCESSES IF ANCHOR POINT CURSOR IS ACTIVE.
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.addAnchorTool.Checked Then
            'Base this subroutine on the location of the cursor over a connections
            If myConnections.Count = 0 Then Exit Sub
            ' Any previous selection is dropped; it is replaced only if an anchor is added.
            selectedItem = -1
            selectedType = -1
            ' Connections are tested from the highest ID down. The first one whose line lies under
            ' the cursor gets the new anchor.
            For sCount As Integer = myConnections.Keys.Count - 1 To 0 Step -1
                Dim spot As Integer = myConnections.Keys.Item(sCount)
                'Add the point where the users clicks and insert it between the two points of the segment that was clicked.
                If myConnections.Item(spot).IsOutlineVisible(e.X, e.Y, System.Drawing.Pens.Red) Then
                    'Get the point location of the mouse.
                    Dim point1 As New Point
                    point1.X = e.X
                    point1.Y = e.Y
                    Dim allPoints As List(Of Int32)
                    Dim linePoints As New List(Of Point)


                    'Get the IDs list of all points
                    allPoints = myConnectionInfo.Item(spot).AnchorPoints
                    'Build the Point list
                    For qCount As Integer = 0 To allPoints.Count - 1 Step 1
                        ' AnchorPoints lists the connection's points in order from the first hub
                        ' to the second, so consecutive entries are the segments of the drawn
                        ' line.
                        linePoints.Add(myAnchorPoints.Item(allPoints.Item(qCount)).Location)
                    Next
                    'Identify the segment that was clicked and insert between those points
                    Dim firstPoint As Integer = 0
                    For qCount As Integer = 0 To linePoints.Count - 2 Step 1
                        Dim p1, p2 As Point
                        p1 = linePoints.Item(qCount)
                        p2 = linePoints.Item(qCount + 1)
                        Using myPath As New Drawing2D.GraphicsPath
                            myPath.AddLine(p1, p2)
                            If myPath.IsOutlineVisible(point1.X, point1.Y, Pens.Black) Then
                                ' firstPoint becomes the index of the clicked segment's end, so
                                ' the new anchor goes between that segment's two points. If
                                ' several segments contain the click, the last one wins. Example:
                                ' a click on B–C in A,B,C gives 2.
                                firstPoint = qCount + 1
                            End If
                        End Using
                    Next

                    'Shift the points after the insert position up by one.
                    allPoints.Add(allPoints.Item(allPoints.Count - 1))
                    ' This moves every ID from firstPoint onward one place to the right.
                    ' Afterwards the slot at firstPoint is overwritten with the new anchor.
                    ' Example with anchors A,B,C and firstPoint 2: appending C gives A,B,C,C, the
                    ' loop copies index 2 to 3, and the new ID goes into index 2, giving
                    ' A,B,new,C.
                    For qCount As Integer = allPoints.Count - 2 To firstPoint Step -1
                        allPoints.Item(qCount + 1) = allPoints.Item(qCount)
                    Next
                    'Now insert the new anchor point into the new place in the list.
                    Dim theAnchor As New BoxArrowAnchorInfo(False)
                    Dim anchorID As Integer = theAnchor.MyID
                    allPoints.Item(firstPoint) = anchorID
                    myConnectionInfo(spot).AnchorPoints = allPoints
                    Dim tempRect26 As Rectangle
                    tempRect26 = Nothing
                    ' Subtracting 2.5 gives a Double that is rounded to even when assigned to the
                    ' Integer X. Example: 100 − 2.5 = 97.5 becomes 98, so the 5×5 box spans 98 to
                    ' 103 around a point at 100.
                    tempRect26.X = point1.X - 2.5
                    tempRect26.Y = point1.Y - 2.5
                    tempRect26.Width = 5
                    tempRect26.Height = 5
                    theAnchor.Location = point1
                    theAnchor.Bounds = tempRect26
                    theAnchor.ConnectionID = spot
                    myAnchorPoints.Add(anchorID, theAnchor)
                    updateConnection(spot)
                    frmMain.ClearToolBar()
                    frmMain.theSelectTool.Checked = True
                    selectedItem = anchorID
                    selectedType = ANCHOR_TYPE
                    Exit For
                End If
            Next

        Else
            '---------------------------------------------------------------------------------
            'PROCESSES IF ANY OTHER BUTTON IS ACTIVE OR NOT...THEY ARE ALWAYS TESTED WHENEVER THE 
            ' MOUSE IS CLICKED...LEFT OR RIGHT.
            '----------------------------------
            'PROCESSES FOR ADDING AN IMAGE
            If e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.addImageTool.Checked Then
                'If adding a regular icon and selecting an image from BMP or PNG file type, then select the file.
                'Handle new image added properly.
                frmMain.openImageDialog.Title = "Select icon image"
                ' FilterIndex is 1-based, so 1 selects the All Files entry.
                frmMain.openImageDialog.Filter = "All Files (*.*)|*.*|Bitmaps (*.bmp)|*.bmp|PNG Files (*.png)|*.png"
                frmMain.openImageDialog.FilterIndex = 1
                frmMain.openImageDialog.FileName = ""
                ' ShowDialog returns a DialogResult that is stored in a MsgBoxResult. The Cancel
                ' member of both enums has the value 2, so this comparison matches a cancelled
                ' dialog.
                Dim response As MsgBoxResult = frmMain.openImageDialog.ShowDialog()
                If response = MsgBoxResult.Cancel Then Exit Sub
                ' A blank 50×50 bitmap is kept when the file cannot be loaded, and the hub is
                ' still created with it. A Bitmap built from a file keeps the file open until the
                ' Bitmap is disposed, which happens at the end of this branch.
                Dim image1 As New Bitmap(50, 50)
                Try
                    image1 = New Bitmap(frmMain.openImageDialog.FileName)
                Catch exp As Exception
                    'The file type of the image was not correct or corrupted bits.
                    MsgBox("Image file is corrupt or unsupported!", MsgBoxStyle.Critical, frmMain.modelName)
                End Try

                ' pointSet(3) declares four elements, indices 0 to 3: top-left, top-right,
                ' bottom-left and bottom-right of the image. DrawImage in OnPaint uses only the
                ' first three.
                Dim pointSet(3) As Point 'only using first 3 points.
                pointSet(0) = New Point(0, 0)
                pointSet(1) = New Point(image1.Width, 0)
                pointSet(2) = New Point(0, image1.Height)
                pointSet(3) = New Point(image1.Width, image1.Height)
                'Get the text to show for the hub.
                Dim insertText As New dialogText
                Dim resp As MsgBoxResult = insertText.ShowDialog
                ' As with the file dialog, a cancelled DialogResult equals MsgBoxResult.Cancel
                ' because both have the value 2.
                If resp = MsgBoxResult.Cancel Then
                    image1.Dispose()
                    insertText.Dispose()
                    Exit Sub
                End If
                Dim nameOfHub As String = insertText.TextBox1.Text
                insertText.Dispose()
                Dim newHub As New BoxArrowHubData(True)
                newHub.Image = CType(image1.Clone, Image)
                newHub.SavedImage = CType(image1.Clone, Image)
                newHub.Location = New Point(e.Location.X, e.Location.Y)
                newHub.PointSet = CType(pointSet.Clone, Point())
                newHub.Text = nameOfHub
                ' The previous selection is dropped and repainted before the new hub becomes
                ' selected.
                clearAll()
                'THE SIZES ARE OFF DUE TO DIVIDING BY SQRT(2)...IMAGES ROTATE ABOVE MAX UNLESS ZOOMED OUT BEFORE CREATION
                'ROTATED TO AN ANGLE, AND ABOVE MAX REDUCED TO ORIGINAL SIZE WHEN ROTATED BACK.
                newHub.RefreshImage(1)
                ' No myHubsGraphics entry is added here. OnPaint creates one and fills it through
                ' UpdateHubPath the first time this hub is drawn.
                myHubs.Add(newHub.HubID, newHub)
                drawingOrderItem.Add(newHub.HubID)
                drawingOrderType.Add(HUB_TYPE)
                selectedItem = newHub.HubID
                selectedType = HUB_TYPE
                System.Windows.Forms.Application.DoEvents()
                frmMain.addImageTool.Checked = False
                'Make sure the icon remains as the active tool.
                frmMain.theSelectTool.Checked = True
                'Add this new image to the icon picker as a recently added icon. Check name first. Don't duplicate names.
                If Not frmMain.recentNames.Contains(nameOfHub) Then
                    ' The same 20-entry limit and name check apply to images loaded from a file.
                    Dim srcDrgSrc As New ChildDragSource
                    srcDrgSrc.BackgroundImage = CType(image1.Clone(), Image)
                    srcDrgSrc.isEcosystem = False
                    srcDrgSrc.Text = nameOfHub
                    frmMain.recentIcons.Add(srcDrgSrc)
                    frmMain.recentNames.Add(srcDrgSrc.Text)
                    If frmMain.recentIcons.Count > 20 Then
                        frmMain.recentIcons.RemoveAt(0)
                        frmMain.recentNames.RemoveAt(0)
                    End If
                    frmMain.recentForm.refreshIcons()
                End If
                Me.Invalidate()
                frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
                image1.Dispose()
                '-----------------------------------
                'BACKGROUND MENU STRIP OR CONNECTION CONTEXT STRIP FOR BOX-ARROW OR BAC ICON CONTEXT STRIP WILL SHOW BASED ON OBJECT SELECTED OR NO OBJECT SELECTED
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right And Not frmMain.addConnectTool.Checked Then
                'If Right-clicking, select the object there as well, if it exists.  Otherwise select nothing and
                'provide an option for a pop-up menu for changing the background here.
                'Locate objects...first recheck to see if object cursor is on is still selected object
                frmMain.ClearToolBar()
                frmMain.theSelectTool.Checked = True
                ' A right-click keeps the current selection when the cursor is still over it; the
                ' empty branches are those cases. Otherwise it reselects the topmost item under
                ' the cursor, or nothing.
                If selectedItem > -1 And selectedType = GRAPHIC_TYPE AndAlso DrawnGraphics.Item(selectedItem).IsVisible(e.X, e.Y) Then
                ElseIf selectedItem > -1 And selectedType = TEXT_TYPE AndAlso UserTextGraphics.Item(selectedItem).IsVisible(e.X, e.Y) Then
                ElseIf selectedItem > -1 And selectedType = HUB_TYPE And myModelType <> PICTOGRAM_TYPE AndAlso myHubsGraphics.Item(selectedItem).IsVisible(e.X, e.Y) Then
                ElseIf selectedItem > -1 And selectedType = HUB_TYPE And myModelType = PICTOGRAM_TYPE AndAlso myHubs.Item(selectedItem).BoundingRectangle.Contains(New Point(e.X, e.Y)) Then
                ElseIf selectedItem > -1 And selectedType = CONNECTION_TYPE AndAlso myConnections(selectedItem).IsOutlineVisible(e.X, e.Y, Pens.Red) Then
                Else
                    selectedItem = -1
                    selectedType = -1
                    'Reselection process
                    For tempCount As Integer = drawingOrderItem.Count - 1 To 0 Step -1
                        Dim spot As Integer = drawingOrderItem(tempCount)
                        If drawingOrderType.Item(tempCount) = GRAPHIC_TYPE AndAlso ((DrawnGraphics.Item(spot).IsOutlineVisible(e.X, e.Y, System.Drawing.Pens.Red)) Or (DrawnGraphicsInfo.Item(spot).IsShape And DrawnGraphics.Item(spot).IsVisible(e.X, e.Y))) Then
                            selectedItem = spot
                            selectedType = GRAPHIC_TYPE
                            Exit For
                        ElseIf drawingOrderType.Item(tempCount) = TEXT_TYPE AndAlso UserTextGraphics.Item(spot).IsVisible(e.X, e.Y) Then
                            selectedItem = spot
                            selectedType = TEXT_TYPE
                            Exit For
                        ElseIf drawingOrderType.Item(tempCount) = HUB_TYPE And myModelType <> PICTOGRAM_TYPE AndAlso myHubsGraphics.Item(spot).IsVisible(e.X, e.Y) Then
                            selectedItem = spot
                            selectedType = HUB_TYPE
                            Exit For
                        ElseIf drawingOrderType.Item(tempCount) = HUB_TYPE And myModelType = PICTOGRAM_TYPE Then
                            Dim tempRect As Rectangle = myHubs.Item(spot).BoundingRectangle
                            If tempRect.Contains(New Point(e.X, e.Y)) Then
                                selectedItem = spot
                                selectedType = HUB_TYPE
                                Exit For
                            End If
                        ElseIf drawingOrderType.Item(tempCount) = CONNECTION_TYPE AndAlso myConnections(spot).IsOutlineVisible(e.X, e.Y, Pens.Red) Then
                            selectedItem = spot
                            selectedType = CONNECTION_TYPE
                            Exit For
                        End If
                    Next
                End If
                'Popup the menu for the background, depending on which derivitive is active
                If selectedItem > -1 And selectedType = GRAPHIC_TYPE Then
                    ' ContextMenuStrip is shown after the right button is released, so assigning
                    ' it during the press chooses the menu for this click.
                    frmMain.graphicsForm.FillSelection(DrawnGraphicsInfo.Item(selectedItem))
                    Me.ContextMenuStrip = frmMain.graphicsMenuStrip
                ElseIf selectedItem > -1 And selectedType = TEXT_TYPE Then
                    frmMain.activeDisplay.ContextMenuStrip = frmMain.userTextContextStrip
                ElseIf selectedItem > -1 And selectedType = HUB_TYPE And myModelType <> PICTOGRAM_TYPE Then
                    frmMain.activeDisplay.ContextMenuStrip = frmMain.boxArrowMenuStrip
                ElseIf selectedItem > -1 And selectedType = HUB_TYPE And myModelType = PICTOGRAM_TYPE Then
                    frmMain.activeDisplay.ContextMenuStrip = frmMain.picIconMenuStrip
                ElseIf selectedItem > -1 And selectedType = CONNECTION_TYPE Then
                    frmMain.activeDisplay.ContextMenuStrip = frmMain.connectMenuStrip
                Else
                    frmMain.activeDisplay.ContextMenuStrip = frmMain.backgroundMenuStrip
                End If
            End If
        End If
        MyBase.OnMouseDown(e)
    End Sub


    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        'Handle resizing pieces of an object (graphic, hub), moving objects (dragging and reconizing resize pieces), and creating new objects

        'Resize or move a selected box-arrow hub while the left button is held.
        If selectedType = HUB_TYPE And selectedItem > -1 And Not frmMain.addConnectTool.Checked And e.Button = System.Windows.Forms.MouseButtons.Left And Not myModelType = PICTOGRAM_TYPE Then
            'Check to see if a selected icon is being resized instead.
            doingSomething = True
            Dim theHub As BoxArrowHubData = myHubs.Item(selectedItem)
            ' No side of a box-arrow hub goes below 10 pixels while resizing.
            Dim minimum As Integer = 10 'minimum icon side length

            'Set new icon dimensions while resizing an icon.
            If frmMain.mNWSelected Then
                ' The right and bottom edges stay fixed while the top-left follows the handle.
                ' Example: a hub at X 50 with width 100 (right edge 150) and cursor plus offset at
                ' X 65 gives width 85.
                Dim newW As Double = Math.Max((theHub.Location.X + theHub.Width - (e.X + offsetX)), minimum)
                Dim newH As Double = Math.Max((theHub.Location.Y + theHub.Height - (e.Y + offsetY)), minimum)
                theHub.Location = New Point(e.X + offsetX, e.Y + offsetY)
                theHub.Width = newW
                theHub.Height = newH
            ElseIf frmMain.mNESelected Then
                Dim tempX As Integer = theHub.Location.X
                Dim newW As Double = Math.Max((e.X - offsetX - tempX), minimum)
                Dim newH As Double = Math.Max((theHub.Location.Y + theHub.Height) - (e.Y + offsetY), minimum)
                theHub.Location = New Point(tempX, e.Y + offsetY)
                theHub.Width = newW
                theHub.Height = newH
            ElseIf frmMain.mSWSelected Then
                Dim tempY As Integer = theHub.Location.Y
                Dim newW As Double = Math.Max((theHub.Location.X + theHub.Width) - (e.X + offsetX), minimum)
                Dim newH As Double = Math.Max((e.Location.Y - offsetY - tempY), minimum)
                theHub.Location = New Point(e.X + offsetX, tempY)
                theHub.Width = newW
                theHub.Height = newH
            ElseIf frmMain.mSESelected Then
                Dim newW As Double = Math.Max(((e.X - offsetX) - theHub.Location.X), minimum)
                Dim newH As Double = Math.Max(((e.Location.Y - offsetY) - theHub.Location.Y), minimum)
                theHub.Width = newW
                theHub.Height = newH
            Else
                'be sure icons are not moved beyond screen boundaries.
                Me.Cursor = Cursors.Cross
                Dim theHubData As BoxArrowHubData = myHubs(selectedItem)
                ' Dragging clamps the new Location between Me.Location and Me.Location plus the
                ' control size less the hub size.
                Dim doneX As Integer = CInt(e.X - offsetX)
                Dim doneY As Integer = CInt(e.Y - offsetY)
                doneX = Math.Max(doneX, Me.Location.X)
                doneX = Math.Min(doneX, Me.Location.X + Me.Width - theHubData.Width)
                doneY = Math.Max(doneY, Me.Location.Y)
                doneY = Math.Min(doneY, Me.Location.Y + Me.Height - theHubData.Height)
                theHubData.Location = New Point(doneX, doneY)
                '-------------
                For Each theConnectID As Integer In theHubData.Connections
                    ' Every connection on the hub is rebuilt so its ends follow the hub.
                    updateConnection(theConnectID)
                Next
                theHubData = Nothing
                Me.Refresh()
                doingSomething = True
            End If
            '-------------------------------------------------
            'PROCESS AN ICON 'PICTURE' OF A BOX-ARROW HUB TO DRAG OUT OF THE VISUALEDIT WINDOW.
        ElseIf selectedType = HUB_TYPE And selectedItem > -1 And Not frmMain.addConnectTool.Checked And e.Button = System.Windows.Forms.MouseButtons.Left And myModelType = PICTOGRAM_TYPE And draggingImage = False Then
            ' Dragging a walkthrough icon removes it from the canvas and starts a drag-and-drop
            ' that carries its image, corners, scale, angle, text and HubID.
            Dim RTempHub As BoxArrowHubData = myHubs(selectedItem)
            ' The corners are made relative to the hub's Location. OnDragDrop adds the drop
            ' location back, so the icon's shape and rotation survive the move. Example: a corner
            ' at (130,90) on a hub at (100,80) travels as (30,10).
            Dim RTempPoints() As Point = RTempHub.PointSet
            For ii As Integer = 0 To 3
                RTempPoints(ii).X -= RTempHub.Location.X
                RTempPoints(ii).Y -= RTempHub.Location.Y
            Next
            Dim hubDragObj As New DragObject(CType(RTempHub.SavedImage.Clone(), System.Drawing.Bitmap), RTempPoints, RTempHub.Scale, RTempHub.RotationAngle, False, RTempHub.HubID)
            hubDragObj.Text = RTempHub.Text
            Dim rtempRect2 As Rectangle = RTempHub.BoundingRectangle
            ' SavedImage has already been cloned into the drag object before the hub is disposed.
            RTempHub.Dispose()
            RTempHub = Nothing
            'remove the saved bac icon
            myHubs.Remove(selectedItem)
            myHubsGraphics.Remove(selectedItem)
            Dim tempInt3 As Integer = drawingOrderItem.IndexOf(selectedItem)
            drawingOrderItem.RemoveAt(tempInt3)
            drawingOrderType.RemoveAt(tempInt3)
            Me.Invalidate(frmMain.SlightlyBiggerRectangle(rtempRect2))
            selectedItem = -1 : selectedType = -1
            'add event initiate
            AddHandler Me.GiveFeedback, New System.Windows.Forms.GiveFeedbackEventHandler(AddressOf hubDragObj.RaiseGiveFeedback)
            ' DoDragDrop returns only when the drag ends. A drop back on this canvas runs
            ' OnDragDrop, which rebuilds the hub from hubDragObj and keeps its nonzero HubID.
            DoDragDrop(hubDragObj, DragDropEffects.Copy)
            RemoveHandler Me.GiveFeedback, AddressOf hubDragObj.RaiseGiveFeedback
        ElseIf frmMain.addAnchorTool.Checked And e.Button = System.Windows.Forms.MouseButtons.None Then
            ' While the anchor tool is active and no button is held, the cursor turns to a cross
            ' over any connection line.
            Dim tempInt As Integer = -1
            For Each spot As Integer In myConnections.Keys
                If myConnections.Item(spot).IsOutlineVisible(e.X, e.Y, System.Drawing.Pens.Red) Then
                    tempInt = spot
                    Exit For
                End If
            Next
            If tempInt > -1 Then
                Me.Cursor = Cursors.Cross
            Else
                Me.Cursor = Cursors.Default
            End If
            '-------------------------------------------------
            'PROCESS LINE GRAPHIC CREATION. SIMILAR PROCEDURES FOR CURVES (PENCIL), ELLIPSE AND RECTANGLE GRAPHICS CREATION.
            'Set new line dimensions when drawing a line.
        ElseIf frmMain.theLineTool.Checked AndAlso e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The line preview is rebuilt from scratch on every move, so only the current
            ' start-to-cursor line is shown.
            cursorGraphics.Reset()
            'Set new cursor path and Create a new line Graphics Path. Then Redraw everything on the screen.
            cursorGraphics.AddLine(sStartX, sStartY, e.X, e.Y)
            selectedItem = -1
            selectedType = -1
            doingSomething = True
        ElseIf frmMain.theRectangleTool.Checked AndAlso e.Button = System.Windows.Forms.MouseButtons.Left Then
            'Set new rectangle dimensions when drawing a Rectangle.
            cursorGraphics.Reset()
            Dim x As Integer
            Dim y As Integer
            Dim w As Integer
            Dim h As Integer
            'Set new rectangle
            'Handle Reverse drawing of line.
            x = Math.Min(sStartX, e.X)
            ' Min and Abs let the drag go in any direction. Example: start (100,80) and cursor
            ' (40,120) give x 40, y 80, width 60 and height 40.
            y = Math.Min(sStartY, e.Y)
            w = Math.Abs(sStartX - e.X)
            h = Math.Abs(sStartY - e.Y)
            cursorGraphics.AddRectangle(New System.Drawing.Rectangle(x, y, w, h))
            selectedItem = -1
            selectedType = -1
            doingSomething = True
        ElseIf frmMain.theEllipseTool.Checked AndAlso e.Button = System.Windows.Forms.MouseButtons.Left Then
            cursorGraphics.Reset()
            'Set new ellipse dimensions when drawing one
            'Handle Reverse drawing of Ellipse.
            Dim x As Integer
            Dim y As Integer
            Dim w As Integer
            Dim h As Integer
            x = Math.Min(sStartX, e.X)
            y = Math.Min(sStartY, e.Y)
            w = Math.Abs(sStartX - e.X)
            h = Math.Abs(sStartY - e.Y)
            cursorGraphics.AddEllipse(New System.Drawing.Rectangle(x, y, w, h))
            selectedItem = -1
            selectedType = -1
            doingSomething = True
            '-------------------------------------------------
            'PROCESS 'PENCIL" GRAPHICS CREATION--VARIATION OF LINE CREATON
        ElseIf frmMain.mPencilTool.Checked AndAlso e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Each move adds one segment from the last recorded point and then advances that
            ' point, so the preview is a chain of short lines. OnMouseUp stores the whole chain.
            cursorGraphics.AddLine(sStartX, sStartY, e.X, e.Y)
            sStartX = e.X
            sStartY = e.Y
            selectedItem = -1
            selectedType = -1
            doingSomething = True
            'Process custom shape addition at the movement of a mouse or the mouse key being up.
        ElseIf frmMain.addCustomShapeTool.Checked Then
            ' The custom shape preview follows the cursor whether or not a button is held.
            cursorEndX = e.X
            cursorEndY = e.Y
            Me.Refresh()
        ElseIf frmMain.theSelectTool.Checked And e.Button = System.Windows.Forms.MouseButtons.None Then
            '----------------------------------------------------------
            'SELECTION TOOL WHILE MOUSE IS NOT BEING CLICKED (PULLED-DOWN OR UP) OVER SCREEN--NOT SELECTING AN OBJECT/ITEM
            'Check to see if the mouse is over an object.  If so change the cursor. If not, then go back to the default cursor.
            Dim reDo As Boolean = True
            Dim graphicObject, userTextObject As Integer
            graphicObject = -1
            userTextObject = -1
            Do While reDo = True
                'Test for point first.
                Dim ii, jj As Integer
                For jj = myAnchorPoints.Count - 1 To 0 Step -1
                    ii = myAnchorPoints.Keys.Item(jj)
                    If myAnchorPoints.Item(ii).Bounds.Contains(New Point(e.X, e.Y)) Then
                        graphicObject = ii
                        reDo = False
                        Exit Do
                    End If
                Next
                For ii = drawingOrderItem.Count - 1 To 0 Step -1
                    jj = drawingOrderItem.Item(ii)
                    If drawingOrderType.Item(ii) = GRAPHIC_TYPE AndAlso ((DrawnGraphics.Item(jj).IsOutlineVisible(e.X, e.Y, System.Drawing.Pens.Red)) Or (DrawnGraphicsInfo.Item(jj).IsShape And DrawnGraphics.Item(jj).IsVisible(e.X, e.Y))) Then
                        graphicObject = jj
                        reDo = False
                        Exit Do
                    ElseIf drawingOrderType.Item(ii) = TEXT_TYPE AndAlso UserTextGraphics.Item(jj).IsVisible(e.X, e.Y) Then
                        userTextObject = jj
                        Exit Do
                    ElseIf drawingOrderType.Item(ii) = HUB_TYPE And myModelType <> PICTOGRAM_TYPE AndAlso myHubsGraphics.Item(jj).IsVisible(e.X, e.Y) Then
                        userTextObject = jj
                    ElseIf drawingOrderType.Item(ii) = HUB_TYPE And myModelType = PICTOGRAM_TYPE Then
                        Dim tempRect As Rectangle = myHubs.Item(jj).BoundingRectangle
                        Dim tempRect2 As New Rectangle(e.X, e.Y, 1, 1)
                        If tempRect.IntersectsWith(tempRect2) Then
                            userTextObject = jj
                            Exit Do
                        End If
                    ElseIf drawingOrderType.Item(ii) = CONNECTION_TYPE AndAlso myConnections(jj).IsOutlineVisible(e.X, e.Y, Pens.Red) Then
                        graphicObject = jj
                        Exit Do
                    End If
                Next
                reDo = False
            Loop
            If graphicObject > -1 Or userTextObject > -1 Then
                Me.Cursor = Cursors.Hand
            ElseIf frmMain.mNWRect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNWSE
            ElseIf frmMain.mNERect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNESW
            ElseIf frmMain.mSWRect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNESW
            ElseIf frmMain.mSERect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNWSE
            Else
                Me.Cursor = Cursors.Arrow
            End If
        Else
            '----------------------------------------------------------------------------------
            'THIS PORTION HANDLES SELECTION , DRAGGING OR RESIZING PORTIONS OF AN OBJECT.
            'Resize selected objects if the left button is down AND the select tool is active.
            If frmMain.theSelectTool.Checked And e.Button = System.Windows.Forms.MouseButtons.Left And isResizing Then
                doingSomething = True
                If frmMain.mNWSelected Then
                    Dim tempGP As Drawing2D.GraphicsPath = DrawnGraphics(selectedItem)
                    Dim offsetBox As RectangleF = tempGP.GetBounds
                    Dim beginX As Integer = CInt(e.X + offsetX)
                    Dim beginY As Integer = CInt(e.Y + offsetY)
                    Dim objW As Double = Math.Max((offsetBox.X + offsetBox.Width) - beginX, frmMain.graphMinSize)
                    Dim objH As Double = Math.Max((offsetBox.Y + offsetBox.Height) - beginY, frmMain.graphMinSize)
                    ' The bottom-right corner stays fixed while the top-left follows the handle.
                    ' Example: bounds at (10,10) of size 100×50, with cursor plus offset at
                    ' (30,20), give a new box at (30,20) of size 80×40. Width and height never
                    ' drop below graphMinSize.
                    Dim selectboxnewsize As Rectangle = New Rectangle(beginX, beginY, CInt(objW), CInt(objH))

                    'Try to do the new resize of the object.
                    Dim gParray(2) As PointF
                    gParray(0) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Top))
                    gParray(1) = New PointF(CSng(selectboxnewsize.Right), CSng(selectboxnewsize.Top))
                    gParray(2) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Bottom))
                    Try
                        ' The Matrix maps the current bounds onto the parallelogram given by the
                        ' new top-left, top-right and bottom-left corners. If building or applying
                        ' it throws, the sub exits for this move, skipping the Refresh and
                        ' MyBase.OnMouseMove.
                        Using resize As New Drawing2D.Matrix(tempGP.GetBounds, gParray)
                            tempGP.Transform(resize)
                        End Using
                    Catch exc As Exception
                        Exit Sub
                    End Try
                    Me.Invalidate()
                    tempGP = Nothing
                ElseIf frmMain.mNESelected Then
                    Dim tempGP As Drawing2D.GraphicsPath = DrawnGraphics(selectedItem)
                    Dim offsetBox As RectangleF = tempGP.GetBounds
                    Dim beginX As Integer = CInt(e.X - offsetX)
                    Dim beginY As Integer = CInt(e.Y + offsetY)
                    Dim objW As Double = Math.Max((beginX - offsetBox.X), frmMain.graphMinSize)
                    Dim objH As Double = Math.Max((offsetBox.Y + offsetBox.Height) - beginY, frmMain.graphMinSize)
                    Dim selectboxnewsize As Rectangle = New Rectangle(CInt(offsetBox.X), beginY, CInt(objW), CInt(objH))

                    'Try to do the new resize of the object.
                    Dim gParray(2) As PointF
                    gParray(0) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Top))
                    gParray(1) = New PointF(CSng(selectboxnewsize.Right), CSng(selectboxnewsize.Top))
                    gParray(2) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Bottom))
                    Try
                        Using resize As New Drawing2D.Matrix(tempGP.GetBounds, gParray)
                            tempGP.Transform(resize)
                        End Using
                    Catch exc As Exception
                        Exit Sub
                    End Try
                    Me.Invalidate()
                    tempGP = Nothing
                ElseIf frmMain.mSWSelected Then
                    Dim tempGP As Drawing2D.GraphicsPath = DrawnGraphics(selectedItem)
                    Dim offsetBox As RectangleF = tempGP.GetBounds
                    Dim beginX As Integer = CInt(e.X + offsetX)
                    Dim beginY As Integer = CInt(e.Y - offsetY)
                    Dim objW As Double = Math.Max((offsetBox.X + offsetBox.Width) - beginX, frmMain.graphMinSize)
                    Dim objH As Double = Math.Max((beginY - offsetBox.Y), frmMain.graphMinSize)

                    Dim selectboxnewsize As Rectangle = New Rectangle(beginX, CInt(offsetBox.Y), CInt(objW), CInt(objH))

                    'Try to do the new resize of the object.
                    Dim gParray(2) As PointF
                    gParray(0) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Top))
                    gParray(1) = New PointF(CSng(selectboxnewsize.Right), CSng(selectboxnewsize.Top))
                    gParray(2) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Bottom))
                    Try
                        Using resize As New Drawing2D.Matrix(tempGP.GetBounds, gParray)
                            tempGP.Transform(resize)
                        End Using
                    Catch exc As Exception
                        Exit Sub
                    End Try
                    Me.Invalidate()
                    tempGP = Nothing
                ElseIf frmMain.mSESelected Then
                    Dim tempGP As Drawing2D.GraphicsPath = DrawnGraphics(selectedItem)
                    Dim offsetBox As RectangleF = tempGP.GetBounds
                    Dim beginX As Integer = CInt((e.X - offsetX))
                    Dim beginY As Integer = CInt((e.Y - offsetY))
                    Dim objW As Double = Math.Max((beginX - offsetBox.X), frmMain.graphMinSize)
                    Dim objH As Double = Math.Max((beginY - offsetBox.Y), frmMain.graphMinSize)

                    Dim selectboxnewsize As Rectangle = New Rectangle(CInt(offsetBox.X), CInt(offsetBox.Y), CInt(objW), CInt(objH))

                    'Try to do the new resize of the object.
                    Dim gParray(2) As PointF
                    gParray(0) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Top))
                    gParray(1) = New PointF(CSng(selectboxnewsize.Right), CSng(selectboxnewsize.Top))
                    gParray(2) = New PointF(CSng(selectboxnewsize.Left), CSng(selectboxnewsize.Bottom))
                    Try
                        Using resize As New Drawing2D.Matrix(tempGP.GetBounds, gParray)
                            tempGP.Transform(resize)
                        End Using
                    Catch exc As Exception
                        Exit Sub
                    End Try
                    Me.Invalidate()
                    tempGP = Nothing
                End If
                'Normal Select Tool Dragging
            ElseIf frmMain.theSelectTool.Checked And e.Button = System.Windows.Forms.MouseButtons.Left And selectedItem > -1 And selectedType = GRAPHIC_TYPE Then
                Me.Cursor = Cursors.Cross
                Dim theGraphicsPath As Drawing2D.GraphicsPath = DrawnGraphics.Item(selectedItem)
                Dim theBounds As RectangleF = theGraphicsPath.GetBounds()
                'Don't go all the way off the screen.
                If (theBounds.X + theBounds.Width < 1) Then Exit Sub

                Dim mat As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                ' The path moves by the cursor's change since the last event, and then the start
                ' point is advanced, so the grabbed point stays under the cursor.
                mat.Translate(CSng(e.X - sStartX), CSng(e.Y - sStartY))

                theGraphicsPath.Transform(mat)
                Me.Invalidate()
                mat.Dispose()

                sStartX = e.X
                sStartY = e.Y
                theGraphicsPath = Nothing
                doingSomething = True
            ElseIf frmMain.theSelectTool.Checked And e.Button = MouseButtons.Left And selectedItem > -1 And selectedType = TEXT_TYPE Then
                'Normal Select Tool Dragging Text
                Me.Cursor = Cursors.Cross
                Dim theText As textDisplayData = UserText.Item(selectedItem)
                theText.Location = New Point(CInt((e.X - offsetX)), CInt((e.Y - offsetY)))
                theText = Nothing
                'Draw again as dragged.
                Me.Refresh()
                doingSomething = True
            ElseIf frmMain.theSelectTool.Checked And e.Button = MouseButtons.Left And (selectedType = ANCHOR_TYPE And selectedItem > -1) Then
                'Normal Select Tool dragging a point.
                Dim thePoint As New Point
                thePoint.X = e.X
                thePoint.Y = e.Y
                myAnchorPoints.Item(selectedItem).Location = thePoint
                updateConnection(myAnchorPoints.Item(selectedItem).ConnectionID)
                Dim tempRect As Rectangle
                tempRect = Nothing
                ' The same half-pixel rounding applies here: the 5×5 bounds are recentred on the
                ' dragged point so hit-testing follows it.
                tempRect.X = thePoint.X - 2.5
                tempRect.Y = thePoint.Y - 2.5
                tempRect.Width = 5
                tempRect.Height = 5
                myAnchorPoints.Item(selectedItem).Bounds = tempRect
                Me.Refresh()
                doingSomething = True
            ElseIf frmMain.addConnectTool.Checked And e.Button = MouseButtons.None Then
                'Move through z-order list while mouse button is not pressed and look for hubs.
                For i As Integer = drawingOrderItem.Count - 1 To 0 Step -1
                    Dim tempInt2 As Integer = drawingOrderItem(i)
                    If drawingOrderType.Item(i) = GRAPHIC_TYPE Then Continue For
                    If drawingOrderType.Item(i) = TEXT_TYPE Then Continue For
                    If drawingOrderType.Item(i) = HUB_TYPE AndAlso myHubsGraphics(tempInt2).IsVisible(e.X, e.Y) Then
                        Me.Cursor = Cursors.Hand
                        Exit For 'don't look for other items.
                    Else
                        Me.Cursor = Cursors.Arrow
                    End If
                Next
            End If
        End If
        ' Refresh paints synchronously on every mouse move, whichever branch ran.
        Me.Refresh()
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        'Handles what happens when the left mouse button is released.
        frmMain.mNWSelected = False
        ' Any release ends a resize: all four handle flags and isResizing are cleared before
        ' anything else.
        frmMain.mNESelected = False
        frmMain.mSWSelected = False
        frmMain.mSESelected = False
        isResizing = False
        'Add a graphics item to the correct graphics list and class as well as the z-order control sheet.
        'If a line graphic has been drawn.
        If e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.theLineTool.Checked Then
            sEndX = e.X
            sEndY = e.Y
            pathToAdd = New Drawing2D.GraphicsPath
            dataToAdd = New graphicsData

            pathToAdd.AddLine(sStartX, sStartY, sEndX, sEndY)
            dataToAdd.EdgeColor = frmMain.lineColor
            dataToAdd.EdgeStyle = frmMain.lineStyle
            dataToAdd.EdgeWidth = frmMain.lineWidth
            dataToAdd.IsShape = False
            dataToAdd.StartCap = frmMain.lineStart
            dataToAdd.EndCap = frmMain.lineEnd

            DrawnGraphicsInfo.Add(dataToAdd.GraphicID, dataToAdd)
            DrawnGraphics.Add(dataToAdd.GraphicID, pathToAdd)
            drawingOrderItem.Add(dataToAdd.GraphicID)
            drawingOrderType.Add(GRAPHIC_TYPE)
            cursorGraphics.Reset()
            Me.Invalidate()
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.theRectangleTool.Checked Then
            'Set new rectangle dimensions when drawing a Rectangle.

            sEndX = e.X
            sEndY = e.Y
            pathToAdd = New Drawing2D.GraphicsPath
            dataToAdd = New graphicsData
            'Set new rectangle
            'Handle Reverse drawing of line.
            Dim w As Integer
            Dim h As Integer
            Dim x As Integer
            Dim y As Integer
            ' The same normalisation as the preview, so the stored shape matches what was shown
            ' while dragging.
            x = Math.Min(sStartX, sEndX)
            y = Math.Min(sStartY, sEndY)
            w = Math.Abs(sStartX - sEndX)
            h = Math.Abs(sStartY - sEndY)
            pathToAdd.AddRectangle(New System.Drawing.Rectangle(x, y, w, h))
            dataToAdd.FillColor = frmMain.shapeFillColor
            dataToAdd.FillStyle = frmMain.shapeFillStyle
            If frmMain.shapeFillTexture IsNot Nothing Then dataToAdd.FillImage = CType(frmMain.shapeFillTexture.Clone(), Image)
            dataToAdd.EdgeColor = frmMain.shapeBorderColor
            dataToAdd.EdgeStyle = frmMain.shapeBorderStyle
            dataToAdd.EdgeWidth = frmMain.shapeBorderWidth
            dataToAdd.IsShape = True
            DrawnGraphicsInfo.Add(dataToAdd.GraphicID, dataToAdd)
            DrawnGraphics.Add(dataToAdd.GraphicID, pathToAdd)
            drawingOrderItem.Add(dataToAdd.GraphicID)
            drawingOrderType.Add(GRAPHIC_TYPE)
            cursorGraphics.Reset()
            Me.Invalidate()
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.theEllipseTool.Checked Then
            'Set new ellipse dimensions when drawing one
            'Handle Reverse drawing of Ellipse.
            sEndX = e.X
            sEndY = e.Y
            pathToAdd = New Drawing2D.GraphicsPath
            dataToAdd = New graphicsData
            Dim w As Integer
            Dim h As Integer
            Dim x As Integer
            Dim y As Integer
            x = Math.Min(sStartX, sEndX)
            y = Math.Min(sStartY, sEndY)
            w = Math.Abs(sStartX - sEndX)
            h = Math.Abs(sStartY - sEndY)
            pathToAdd.AddEllipse(New System.Drawing.Rectangle(x, y, w, h))
            dataToAdd.FillColor = frmMain.shapeFillColor
            dataToAdd.FillStyle = frmMain.shapeFillStyle
            If frmMain.shapeFillTexture IsNot Nothing Then dataToAdd.FillImage = CType(frmMain.shapeFillTexture.Clone(), Image)
            dataToAdd.EdgeColor = frmMain.shapeBorderColor
            dataToAdd.EdgeStyle = frmMain.shapeBorderStyle
            dataToAdd.EdgeWidth = frmMain.shapeBorderWidth
            dataToAdd.IsShape = True
            DrawnGraphicsInfo.Add(dataToAdd.GraphicID, dataToAdd)
            DrawnGraphics.Add(dataToAdd.GraphicID, pathToAdd)
            drawingOrderItem.Add(dataToAdd.GraphicID)
            drawingOrderType.Add(GRAPHIC_TYPE)
            cursorGraphics.Reset()
            Me.Invalidate()
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left And frmMain.mPencilTool.Checked Then
            'Set new curve boundaries when drawing a curve as it is like lines being strung together.
            sEndX = e.X
            sEndY = e.Y
            pathToAdd = New Drawing2D.GraphicsPath
            dataToAdd = New graphicsData
            ' AddPath copies the preview figures into the new path, so the Reset afterwards leaves
            ' the stored curve intact.
            pathToAdd.AddPath(cursorGraphics, False)
            dataToAdd.EdgeColor = frmMain.lineColor
            dataToAdd.EdgeStyle = frmMain.lineStyle
            dataToAdd.EdgeWidth = frmMain.lineWidth
            dataToAdd.IsShape = False
            dataToAdd.StartCap = frmMain.lineStart
            dataToAdd.EndCap = frmMain.lineEnd
            DrawnGraphicsInfo.Add(dataToAdd.GraphicID, dataToAdd)
            DrawnGraphics.Add(dataToAdd.GraphicID, pathToAdd)
            drawingOrderItem.Add(dataToAdd.GraphicID)
            drawingOrderType.Add(GRAPHIC_TYPE)
            cursorGraphics.Reset()
            Me.Invalidate()
            'Handles what happens to other items when the Left Mouse button is released
            '------------------------------------------------------------------------
        ElseIf frmMain.theSelectTool.Checked Then
            Me.Invalidate()
            ' Focus goes to the canvas so arrow and Backspace presses reach OnKeyDown.
            Me.Focus()

            '-------------------------------------------------
            'PROCESS USER DEFINED TEXT ADDITIONS
        ElseIf frmMain.addTextTool.Checked Then
            Dim textEntered As dialogChangeText
            textEntered = New dialogChangeText
            textEntered.ShowDialog()
            ' A cancelled dialog, or text that compares at or before a single space, adds nothing.
            If textEntered.DialogResult = DialogResult.Cancel Or StrComp(textEntered.inputTextBox.Text, " ") < 1 Then
                Exit Sub
            End If
            Dim textToAdd As New textDisplayData
            UserText.Add(textToAdd.TextID, textToAdd)
            UserTextGraphics.Add(textToAdd.TextID, New System.Drawing.Drawing2D.GraphicsPath)
            textToAdd.Text = textEntered.inputTextBox.Text
            drawingOrderItem.Add(textToAdd.TextID)
            drawingOrderType.Add(TEXT_TYPE)
            textToAdd.Location = New Point(e.X, e.Y)
            frmMain.signalUnsaved(True, frmMain, 1)
            'An anchor point has just been added.
        ElseIf frmMain.addAnchorTool.Checked AndAlso (selectedItem > -1) And selectedType = ANCHOR_TYPE Then
            'Change active tool back to select tool after entering a connection point.
            frmMain.addAnchorTool.Checked = False
            frmMain.theSelectTool.Checked = True
            Me.Invalidate()
            Me.Focus()
        End If

        ' Drags and resizes set doingSomething on every move. The change is reported once here,
        ' when the button is released.
        If doingSomething Then
            doingSomething = False
            frmMain.signalUnsaved(True, frmMain, 1)
        End If
        MyBase.OnMouseUp(e)
    End Sub


    ''' <summary>
    ''' Draws every item in drawing order, then the preview of the shape being drawn, the custom
    ''' shape in progress and the selection frame. Missing paths are built on the spot: graphics
    ''' from their stored Points and Types, text and hubs through their Update methods, and
    ''' connections through updateConnection.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim ii, jj, kk As Integer
        For kk = 0 To drawingOrderItem.Count - 1
            ii = drawingOrderItem.Item(kk)
            jj = drawingOrderType.Item(kk)
            Select Case jj
                Case GRAPHIC_TYPE
                    ' Draw a graphic.
                    If Not DrawnGraphics.Keys.Contains(ii) Then
                        ' A graphic whose path is missing is rebuilt from the point and type
                        ' arrays in its graphicsData.
                        Dim newPath As New System.Drawing.Drawing2D.GraphicsPath(DrawnGraphicsInfo.Item(ii).Points, DrawnGraphicsInfo.Item(ii).Types)
                        DrawnGraphics.Add(ii, newPath)
                    End If
                    Dim p As New Pen(Color.Black)
                    Dim sb As SolidBrush
                    Dim gp As System.Drawing.Drawing2D.GraphicsPath = DrawnGraphics.Item(ii)
                    sb = New SolidBrush(Color.Transparent)
                    'Set the pens for the edge shape of the drawn curve and its endpoints.
                    Select Case DrawnGraphicsInfo.Item(ii).EdgeStyle
                        Case 0
                            p.DashStyle = Drawing2D.DashStyle.Solid
                        Case 1
                            p.DashStyle = Drawing2D.DashStyle.Dash
                        Case 2
                            p.DashStyle = Drawing2D.DashStyle.Dot
                        Case 3
                            p.DashStyle = Drawing2D.DashStyle.DashDot
                        Case 4
                            p.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End Select
                    ' Set the endcap if a line.
                    If DrawnGraphicsInfo.Item(ii).IsShape = False Then
                        ' Caps apply only to lines: 0 is a round cap, 1 an open arrow and 2 a
                        ' filled arrow, both 5 wide and 5 high. Any other value leaves the default
                        ' cap.
                        Select Case DrawnGraphicsInfo.Item(ii).StartCap
                            Case 0
                                p.StartCap = Drawing2D.LineCap.Round
                            Case 1
                                Dim beginCap As New Drawing2D.AdjustableArrowCap(5, 5, False)
                                p.CustomStartCap = beginCap
                            Case 2
                                Dim beginCap2 As New Drawing2D.AdjustableArrowCap(5, 5, True)
                                p.CustomStartCap = beginCap2
                        End Select
                        Select Case DrawnGraphicsInfo.Item(ii).EndCap
                            Case 0
                                p.EndCap = Drawing2D.LineCap.Round
                            Case 1
                                Dim endCap As New Drawing2D.AdjustableArrowCap(5, 5, False)
                                p.CustomEndCap = endCap
                            Case 2
                                Dim endCap2 As New Drawing2D.AdjustableArrowCap(5, 5, True)
                                p.CustomEndCap = endCap2
                        End Select
                    End If
                    'Put fill of the graphic here.
                    If DrawnGraphicsInfo.Item(ii).FillColor.Equals(Color.Transparent) = False Then
                        'For color fills.
                        sb.Color = DrawnGraphicsInfo.Item(ii).FillColor
                        'give the whole path the same fill color
                        e.Graphics.FillPath(sb, gp)
                    ElseIf DrawnGraphicsInfo.Item(ii).FillImage IsNot Nothing Then
                        'for image fills and tiles.
                        Dim tb As New TextureBrush(DrawnGraphicsInfo.Item(ii).FillImage)
                        ' An image fill is used only when FillColor is Color.Transparent. The
                        ' TextureBrush tiles FillImage across the path.
                        e.Graphics.FillPath(tb, gp)
                        tb.Dispose()
                    End If
                    'NOW DO THE BORDERS.
                    If Not DrawnGraphicsInfo.Item(ii).EdgeColor.Equals(Color.Transparent) AndAlso DrawnGraphicsInfo.Item(ii).EdgeWidth > 0 Then
                        'Draw a Graphic only when the edge is not transparent or does not have a zero Edge width.
                        p.Color = DrawnGraphicsInfo.Item(ii).EdgeColor
                        ' An edge is drawn only when it is not Color.Transparent and its width is
                        ' above zero, so a shape can be fill-only.
                        p.Width = DrawnGraphicsInfo.Item(ii).EdgeWidth
                        e.Graphics.DrawPath(p, gp)
                    End If
                    sb.Dispose()
                    p.Dispose()

                    '-----------------------------------
                    ' Draw a piece of text.
                Case TEXT_TYPE
                    ' A text item without a path gets one here, so hit-testing and selection work
                    ' after the first paint.
                    If Not UserTextGraphics.Keys.Contains(ii) Then
                        UserTextGraphics.Add(ii, New System.Drawing.Drawing2D.GraphicsPath)
                        UpdateTextPath(ii)
                    End If
                    Dim sBr As New SolidBrush(UserText.Item(ii).TextColor)
                    Dim textSize As SizeF = e.Graphics.MeasureString(UserText.Item(ii).Text, UserText.Item(ii).Font)

                    ' Translate so (0, 0) is the center of the text.
                    ' Rotate.
                    ' Translate back so the text is drawn at its location.
                    Dim tempText = UserText.Item(ii)
                    ' CInt(width) / 2 yields a Double, so the centre can sit on a half pixel: a
                    ' measured width of 75.4 gives 75 and an offset of 37.5.
                    Dim X = tempText.Location.X + CInt(textSize.Width) / 2
                    Dim Y = tempText.Location.Y + CInt(textSize.Height) / 2
                    ' In Append order the net transform moves the centre to the origin, rotates,
                    ' and moves it back, so the text turns about its own centre. The transform
                    ' stays on e.Graphics until ResetTransform. Every case that sets one resets it
                    ' before the next item, or that item would inherit the rotation.
                    e.Graphics.TranslateTransform(CSng(-X), CSng(-Y), MatrixOrder.Append)
                    e.Graphics.RotateTransform(tempText.RotationAngle, MatrixOrder.Append)
                    e.Graphics.TranslateTransform(CSng(X), CSng(Y), MatrixOrder.Append)
                    ' Draw the text.
                    e.Graphics.DrawString(tempText.Text, tempText.Font, sBr, tempText.Location.X, tempText.Location.Y)

                    ' Restore the untransformed state.
                    e.Graphics.ResetTransform()
                    tempText = Nothing
                    sBr.Dispose()
                    '-----------------------------------
                    'Draw a Box-Arrow style hub
                Case HUB_TYPE
                    Dim theHubData As BoxArrowHubData = myHubs.Item(ii)
                    If Not myHubsGraphics.Keys.Contains(ii) Then
                        myHubsGraphics.Add(ii, New System.Drawing.Drawing2D.GraphicsPath)
                        UpdateHubPath(ii)
                    End If
                    'Handle the iconwalkthu process
                    If myModelType = PICTOGRAM_TYPE Then
                        'Do the walkthrough style icon selection and processing here.
                        Dim TempPoints(2) As Point
                        TempPoints(0) = theHubData.PointSet(0)
                        TempPoints(1) = theHubData.PointSet(1)
                        TempPoints(2) = theHubData.PointSet(2)
                        'rotate the image about the center.
                        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                        ' DrawImage with three points maps the image's top-left, top-right and
                        ' bottom-left corners to PointSet 0, 1 and 2. A walkthrough icon's
                        ' rotation and scale come only from those points. The HighQuality
                        ' smoothing mode stays set on e.Graphics for the rest of this paint.
                        e.Graphics.DrawImage(theHubData.Image, TempPoints)
                    Else
                        'Otherwise, not a walkthrough style object, so do all of the 
                        'box-arrow style bac icon selection and processing here.
                        Dim theHubTypeData As BoxArrowHubType = frmMain.HubTypes(theHubData.HubType)

                        ' Translate so (0, 0) is the center.
                        ' Rotate.

                        Dim x, y As Single
                        x = theHubData.Location.X + theHubData.Width / 2
                        y = theHubData.Location.Y + theHubData.Height / 2
                        e.Graphics.TranslateTransform(-x, -y, MatrixOrder.Append)
                        e.Graphics.RotateTransform(theHubData.RotationAngle, MatrixOrder.Append)
                        e.Graphics.TranslateTransform(x, y, MatrixOrder.Append)

                        'Set the outline around the words with the shape of the hub type.
                        ' Set the border pen.
                        Dim borderPen = New Pen(theHubTypeData.BorderColor)
                        borderPen.Width = theHubTypeData.BorderWidth
                        ' Set the style for the pen.
                        Select Case theHubTypeData.BorderStyle
                            Case 0
                                borderPen.DashStyle = Drawing2D.DashStyle.Solid
                            Case 1
                                borderPen.DashStyle = Drawing2D.DashStyle.Dash
                            Case 2
                                borderPen.DashStyle = Drawing2D.DashStyle.Dot
                            Case 3
                                borderPen.DashStyle = Drawing2D.DashStyle.DashDot
                            Case 4
                                borderPen.DashStyle = Drawing2D.DashStyle.DashDotDot
                        End Select
                        Dim outLinePath As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
                        Dim textSelectRectBound As RectangleF = New RectangleF(theHubData.Location.X, theHubData.Location.Y, theHubData.Width, theHubData.Height)
                        Dim textSelectRect As RectangleF = textSelectRectBound
                        Select Case theHubTypeData.Shape
                            Case BoxArrowHubType.HubShape.Rectangle
                                outLinePath.AddRectangle(textSelectRectBound)
                            Case BoxArrowHubType.HubShape.RoundedRect
                                Dim maxRound As Integer = 10
                                outLinePath.Dispose()
                                outLinePath = CType(frmMain.RoundRectFromRect(textSelectRectBound, maxRound, theHubTypeData.BorderWidth), GraphicsPath)
                            Case BoxArrowHubType.HubShape.Circle
                                outLinePath.AddEllipse(textSelectRectBound)
                            Case BoxArrowHubType.HubShape.Trapezoid
                                outLinePath.AddPolygon(frmMain.TrapFromRect(textSelectRectBound, 15))
                            Case BoxArrowHubType.HubShape.Parallelogram
                                outLinePath.AddPolygon(frmMain.ParFromRect(textSelectRectBound, 15))
                            Case BoxArrowHubType.HubShape.Diamond
                                outLinePath.AddPolygon(frmMain.DiamondFromRect(textSelectRectBound))
                            Case BoxArrowHubType.HubShape.Pentagon
                                outLinePath.AddPolygon(frmMain.PentFromRect(textSelectRectBound))
                            Case BoxArrowHubType.HubShape.Hexagon
                                outLinePath.AddPolygon(frmMain.HexFromRect(textSelectRectBound))
                        End Select
                        Dim hubbrush As New SolidBrush(theHubTypeData.BackColor)
                        'Draw transparent or not.
                        e.Graphics.FillPath(hubbrush, outLinePath)
                        'Draw the border
                        e.Graphics.DrawPath(borderPen, outLinePath)
                        ' Draw the text.
                        ' The fill brush is reused for the text colour.
                        hubbrush.Color = theHubTypeData.TextColor
                        Dim center As New PointF(textSelectRect.X + textSelectRect.Width / 2, textSelectRect.Y + textSelectRect.Height / 2)
                        Dim format As New StringFormat
                        format.Alignment = StringAlignment.Center
                        'If the icon has a displayed image, then display it here above the text.
                        If theHubData.ShowImage = True Then
                            Dim imageWidth As Integer = theHubData.SavedImage.Width
                            Dim imageHeight As Integer = theHubData.SavedImage.Height

                            ' Compute the rectangle's boundaries.
                            Dim image_rect As New RectangleF
                            ' The image is centred across the hub, sits on its bottom edge, and is
                            ' clipped to the hub box. Example: a hub at (0,0) of size 100×60 with
                            ' a 40×30 image gives a rectangle at (30,30) of size 40×30. An image
                            ' wider than the hub starts at the hub's left edge and is cut to its
                            ' width.
                            image_rect = New RectangleF _
                                 (Math.Max(textSelectRect.Location.X, center.X - imageWidth / 2), _
                                 Math.Max(textSelectRect.Location.Y, textSelectRect.Location.Y + textSelectRect.Height - imageHeight), _
                                 Math.Min(imageWidth, textSelectRect.Width), _
                                 Math.Min(imageHeight, textSelectRect.Height))
                            e.Graphics.DrawImageUnscaledAndClipped( _
                                theHubData.SavedImage, _
                                Rectangle.Ceiling(image_rect))
                            ' With an image shown, the text is aligned to the top so it sits above
                            ' the bottom-aligned image. Without one, the text is centred
                            ' vertically.
                            format.LineAlignment = StringAlignment.Near
                        Else
                            format.LineAlignment = StringAlignment.Center
                        End If
                        e.Graphics.DrawString(theHubData.Text, theHubTypeData.Font, hubbrush, textSelectRect, format)

                        format.Dispose()
                        outLinePath.Dispose()

                        hubbrush.Dispose()
                        borderPen.Dispose()
                    End If
                    ' Restore the untransformed state.
                    e.Graphics.ResetTransform()
                    theHubData = Nothing
                Case CONNECTION_TYPE
                    'Draw box arrows and connections
                    If Not (myConnections.Keys.Contains(ii)) Then
                        myConnections.Add(ii, New Drawing2D.GraphicsPath)
                        updateConnection(ii)
                    End If
                    Dim linePen As Pen = New Pen(Color.Black)
                    Select Case myConnectionInfo.Item(ii).Style
                        Case 0
                            linePen.DashStyle = Drawing2D.DashStyle.Solid
                        Case 1
                            linePen.DashStyle = Drawing2D.DashStyle.Dash
                        Case 2
                            linePen.DashStyle = Drawing2D.DashStyle.Dot
                        Case 3
                            linePen.DashStyle = Drawing2D.DashStyle.DashDot
                        Case 4
                            linePen.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End Select
                    linePen.Color = myConnectionInfo.Item(ii).Color
                    linePen.Width = myConnectionInfo.Item(ii).Width
                    ' Ends(0) sets the cap at the first anchor and Ends(1) the cap at the last,
                    ' using the same codes as graphic caps.
                    Select Case myConnectionInfo.Item(ii).Ends(0)
                        Case 0
                            linePen.StartCap = Drawing2D.LineCap.Round
                        Case 1
                            Dim beginCap As New Drawing2D.AdjustableArrowCap(5, 5, False)
                            linePen.CustomStartCap = beginCap
                        Case 2
                            Dim beginCap2 As New Drawing2D.AdjustableArrowCap(5, 5, True)
                            linePen.CustomStartCap = beginCap2
                    End Select
                    Select Case myConnectionInfo.Item(ii).Ends(1)
                        Case 0
                            linePen.EndCap = Drawing2D.LineCap.Round
                        Case 1
                            Dim endCap As New Drawing2D.AdjustableArrowCap(5, 5, False)
                            linePen.CustomEndCap = endCap
                        Case 2
                            Dim endCap2 As New Drawing2D.AdjustableArrowCap(5, 5, True)
                            linePen.CustomEndCap = endCap2
                    End Select

                    e.Graphics.DrawPath(linePen, myConnections.Item(ii))

                    linePen.Dispose()

            End Select
        Next kk
        'Draw a Cursor graphics path line or ellipse on the screen if active before drawing it to the board.
        Dim p2 As Pen = New Pen(newEdgeColor)
        Dim sb2 As SolidBrush

        sb2 = New SolidBrush(newFillColor)
        'Set the pens for the edge shape of the drawn curve and its endpoints.
        p2.Width = newEdgeWidth
        Select Case newEdgeStyle
            Case 0
                p2.DashStyle = Drawing2D.DashStyle.Solid
            Case 1
                p2.DashStyle = Drawing2D.DashStyle.Dash
            Case 2
                p2.DashStyle = Drawing2D.DashStyle.Dot
            Case 3
                p2.DashStyle = Drawing2D.DashStyle.DashDot
            Case 4
                p2.DashStyle = Drawing2D.DashStyle.DashDotDot
        End Select
        ' Set the endcap if a line.
        If newIsShape = False Then
            Select Case newStart
                Case 0
                    p2.StartCap = Drawing2D.LineCap.Round
                Case 1
                    Dim beginCap As New Drawing2D.AdjustableArrowCap(5, 5, False)
                    p2.CustomStartCap = beginCap
                Case 2
                    Dim beginCap2 As New Drawing2D.AdjustableArrowCap(5, 5, True)
                    p2.CustomStartCap = beginCap2
            End Select
            Select Case newEnd
                Case 0
                    p2.EndCap = Drawing2D.LineCap.Round
                Case 1
                    Dim endCap As New Drawing2D.AdjustableArrowCap(5, 5, False)
                    p2.CustomEndCap = endCap
                Case 2
                    Dim endCap2 As New Drawing2D.AdjustableArrowCap(5, 5, True)
                    p2.CustomEndCap = endCap2
            End Select

        End If

        If cursorGraphics IsNot Nothing Then
            'Fill code here.
            'First test to see if transparent or not.
            If Not newFillColor.Equals(Color.Transparent) AndAlso Not frmMain.mPencilTool.Checked Then
                'For color fills not using the pencil tool.
                sb2.Color = newFillColor
                'give the whole path the same fill color
                e.Graphics.FillPath(sb2, cursorGraphics)
            ElseIf frmMain.shapeFillTexture IsNot Nothing Then
                'for image fills and tiles.
                Dim tb As New TextureBrush(frmMain.shapeFillTexture)
                e.Graphics.FillPath(tb, cursorGraphics)
                tb.Dispose()
            End If
            'NOW DO THE BORDERS.
            If Not newEdgeColor.Equals(Color.Transparent) AndAlso newEdgeWidth > 0 Then
                'Draw a Graphic only when the edge is not transparent or does not have a zero Edge width.
                p2.Width = newEdgeWidth
                e.Graphics.DrawPath(p2, cursorGraphics)
            End If
        End If
        sb2.Dispose()
        p2.Dispose()

        'Now do the same for the custom shape being created.
        Dim p3 As Pen = New Pen(newEdgeColor)
        ' Color.Equals also compares whether a colour is a named known colour. Only
        ' Color.Transparent itself skips the fill, so an unnamed colour with zero alpha is still
        ' filled. The same test decides graphic fills and edges in the drawing loop.
        If Not newFillColor.Equals(Color.Transparent) Then
            Dim sb3 As SolidBrush
            sb3 = New SolidBrush(newFillColor)
            ' The custom shape preview is filled as if the cursor were the next vertex. The clone
            ' keeps that extra point out of newCustomShape.
            Dim tempArrayList As ArrayList = CType(newCustomShape.Clone, ArrayList)
            tempArrayList.Add(New Point(cursorEndX, cursorEndY))
            Dim tempPoint() As Point = CType(tempArrayList.ToArray(tempArrayList.Item(0).GetType), Point())
            e.Graphics.FillPolygon(sb3, tempPoint)
            sb3.Dispose()
        ElseIf frmMain.shapeFillTexture IsNot Nothing Then
            Dim tempArrayList As ArrayList = CType(newCustomShape.Clone, ArrayList)
            tempArrayList.Add(New Point(cursorEndX, cursorEndY))
            Dim tempPoint() As Point = CType(tempArrayList.ToArray(tempArrayList.Item(0).GetType), Point())
            'for image fills and tiles.
            Dim tb As New TextureBrush(frmMain.shapeFillTexture)
            e.Graphics.FillPolygon(tb, tempPoint)
            tb.Dispose()
        End If

        'Draw the current segment from the last point to the cursor and back to the first point.
        p3.DashStyle = Drawing2D.DashStyle.DashDot
        ' While the custom shape tool is on, dash-dot lines join the last vertex to the cursor and
        ' the cursor back to the first vertex, closing the outline the polygon would have.
        If newCustomShape.Count > 0 And frmMain.addCustomShapeTool.Checked Then
            e.Graphics.DrawLine(p3, cursorStartX, cursorStartY, cursorEndX, cursorEndY)
            ' newCustomShape holds boxed Points as Object, so .X and .Y here are late-bound and
            ' need Option Strict Off.
            e.Graphics.DrawLine(p3, newCustomShape.Item(0).X, newCustomShape.Item(0).Y, cursorEndX, cursorEndY)
        End If
        'Change to a solid line for the points already collected.
        p3.DashStyle = Drawing2D.DashStyle.Solid
        'Draw all of the user's points using solid lines and the default line edge width so that all can be seen
        'This presumes that there are actually points to collect and draw.
        If newCustomShape.Count > 1 And frmMain.addCustomShapeTool.Checked Then
            ' DrawLines needs at least two points, which is why this runs only when more than one
            ' vertex is collected.
            Dim tempPoint() As Point = CType(newCustomShape.ToArray(newCustomShape.Item(0).GetType), Point())
            e.Graphics.DrawLines(p3, tempPoint)
        End If

        p3.Dispose()

        If selectedType = GRAPHIC_TYPE And selectedItem > -1 Then
            Dim gp As Drawing2D.GraphicsPath = DrawnGraphics.Item(selectedItem)
            Dim bds As RectangleF = gp.GetBounds
            ' selectBox is recomputed on every paint of a selected graphic. OnMouseDown reads it
            ' to work out resize offsets, so those offsets are relative to the frame as last
            ' painted.
            selectBox = frmMain.SlightlyBiggerRectangle(Rectangle.Round(bds))
            Dim selectPath As Drawing2D.GraphicsPath
            'setting this to false makes a clutterd image out of the corners.
            selectPath = CType(frmMain.MakeSelectionPath(selectBox, True), Drawing2D.GraphicsPath)
            e.Graphics.DrawPath(frmMain.m_SelectionPen, selectPath)
            selectPath.Dispose()
        ElseIf selectedType = TEXT_TYPE And selectedItem > -1 Then
            Dim selectPath As Drawing2D.GraphicsPath
            selectPath = UserTextGraphics(selectedItem)
            e.Graphics.DrawPath(frmMain.m_SelectionPen, selectPath)
        ElseIf selectedType = HUB_TYPE And selectedItem > -1 And myModelType = PICTOGRAM_TYPE Then
            Dim selectPath As Drawing2D.GraphicsPath
            selectPath = CType(frmMain.MakeSelectionPath(Rectangle.Round(myHubs.Item(selectedItem).BoundingRectangle), False), Drawing2D.GraphicsPath)
            e.Graphics.DrawPath(frmMain.m_SelectionPen, selectPath)
            selectPath.Dispose()
        ElseIf selectedType = HUB_TYPE And selectedItem > -1 And Not myModelType = PICTOGRAM_TYPE Then
            Dim gp As Drawing2D.GraphicsPath = myHubsGraphics.Item(selectedItem)
            Dim bds As RectangleF = gp.GetBounds
            ' hubRect is kept for OnMouseDown, which computes the hub resize offsets from the
            ' frame as last painted.
            hubRect = frmMain.SlightlyBiggerRectangle(Rectangle.Round(bds))
            Dim selectPath As Drawing2D.GraphicsPath
            'setting this to false makes a clutterd image out of the corners.
            selectPath = CType(frmMain.MakeSelectionPath(hubRect, True), Drawing2D.GraphicsPath)
            e.Graphics.DrawPath(frmMain.m_SelectionPen, selectPath)
            selectPath.Dispose()
        ElseIf selectedType = CONNECTION_TYPE And selectedItem > -1 Then
            Dim gp As Drawing2D.GraphicsPath = myConnections.Item(selectedItem)
            Dim bds As RectangleF = gp.GetBounds
            Dim connectRect As RectangleF = frmMain.SlightlyBiggerRectangle(Rectangle.Round(bds))
            Dim selectPath As Drawing2D.GraphicsPath
            selectPath = CType(frmMain.MakeSelectionPath(connectRect, False), Drawing2D.GraphicsPath)
            e.Graphics.DrawPath(frmMain.m_SelectionPen, selectPath)
            selectPath.Dispose()
        ElseIf selectedType = ANCHOR_TYPE And selectedItem > -1 Then
            Dim selectPath As Drawing2D.GraphicsPath
            Dim anchorRect As RectangleF = myAnchorPoints.Item(selectedItem).Bounds
            selectPath = CType(frmMain.MakeSelectionPath(anchorRect, False), Drawing2D.GraphicsPath)
            e.Graphics.DrawPath(frmMain.m_SelectionPen, selectPath)
            selectPath.Dispose()
        Else
            ' With nothing selected, the handle rectangles are cleared, so OnMouseDown and
            ' OnMouseMove find no handle under the cursor.
            frmMain.mNWRect = Nothing
            frmMain.mSWRect = Nothing
            frmMain.mNERect = Nothing
            frmMain.mSERect = Nothing
        End If

        MyBase.OnPaint(e)
    End Sub

#End Region 'Handle Paint

#Region " Private code "

    Private Sub DropTargetControl_GiveFeedback( _
        ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        If e.Effect = DragDropEffects.Copy Then
            ' Use the drag object's feedback.
            e.UseDefaultCursors = False
            ' The drag object's own cursor is shown only while the effect is Copy, which is the
            ' effect OnDragEnter sets for an accepted DragObject.
            Cursor.Current = m_dragObject.ImageCursor
        Else
            ' Use the standard "No" feedback.
            e.UseDefaultCursors = True
            Cursor.Current = Cursors.No
        End If
    End Sub

    ''' <summary>
    ''' Captures the control's on-screen pixels into a new bitmap the size of src and returns a copy
    ''' of it.
    ''' </summary>
    Private Function copyRect(ByVal src As visualDisplay, ByVal rect As RectangleF) As Bitmap
        Dim visualWindow_graphics As Graphics, visualWindow_hDC, attrib_hDC As IntPtr
        Dim attrib_window As Bitmap
        Dim attrib_graphics As Graphics

        ' Save attribute window graphics and device context
        visualWindow_graphics = Me.CreateGraphics
        attrib_window = New Bitmap(src.Width, src.Height, visualWindow_graphics)
        attrib_graphics = System.Drawing.Graphics.FromImage(attrib_window)

        visualWindow_hDC = visualWindow_graphics.GetHdc
        attrib_hDC = attrib_graphics.GetHdc

        ' Copies the control's on-screen pixels, starting at rect.X and rect.Y in the source, into
        ' the new bitmap at Me.Location with the control's width and height. The last argument is
        ' the raster-operation code passed to BitBlt.
        BitBlt(attrib_hDC, Me.Location.X, Me.Location.Y, Me.Width, Me.Height, visualWindow_hDC, rect.X, rect.Y, &HCC0020)

        Dim returnImage As Bitmap = DirectCast(attrib_window.Clone, Bitmap)
        ' GetHdc locks each Graphics until ReleaseHdc, so both handles are released before the
        ' Graphics objects are disposed.
        visualWindow_graphics.ReleaseHdc(visualWindow_hDC)
        attrib_graphics.ReleaseHdc(attrib_hDC)
        visualWindow_graphics.Dispose()
        attrib_graphics.Dispose()
        attrib_window.Dispose()

        Return returnImage

    End Function

    ''' <summary>
    ''' Returns an image of the canvas area of the selected tab as currently shown, without
    ''' selection frames.
    ''' </summary>
    Public Function GetCombinedImage() As Bitmap
        ' clearAll drops the selection and Refresh repaints at once, so no selection frame appears
        ' in the captured pixels.
        clearAll()
        Me.Refresh()

        Dim combImage As Bitmap
        Dim dispSize As Size = frmMain.visualWindow.SelectedTab.Size()
        ' AutoScroll is switched off for the capture and always set to True at the end, whatever
        ' it was before.
        frmMain.visualWindow.SelectedTab.AutoScroll = False

        Dim graphImage As Bitmap

        graphImage = copyRect(Me, New Rectangle(0, 0, dispSize.Width, dispSize.Height))

        combImage = New Bitmap(dispSize.Width, dispSize.Height)
        Dim combAttrib As Graphics = Graphics.FromImage(combImage)
        Try
            combAttrib.DrawImage(graphImage, New PointF(0.0!, 0.0!))
        Finally
            If combAttrib IsNot Nothing Then combAttrib.Dispose()
        End Try
        graphImage.Dispose()
        frmMain.visualWindow.SelectedTab.AutoScroll = True

        Return combImage


    End Function

    ''' <summary>
    ''' Deselects a selected graphic and repaints its enlarged bounds so the handles are erased.
    ''' Other selection types are left as they are.
    ''' </summary>
    Public Sub clearGraphics()
        If selectedType <> GRAPHIC_TYPE OrElse selectedItem < 0 Then
            Exit Sub
        End If
        Dim invRect As Rectangle = frmMain.EvenBiggerRectangle(Rectangle.Ceiling(DrawnGraphics.Item(selectedItem).GetBounds))
        Me.Invalidate(invRect)
        selectedItem = -1 : selectedType = -1
    End Sub

    Public Sub clearText()
        If selectedType <> TEXT_TYPE OrElse selectedItem < 0 Then
            Exit Sub
        End If
        Dim invRect As Rectangle = frmMain.EvenBiggerRectangle(Rectangle.Ceiling(UserTextGraphics.Item(selectedItem).GetBounds))
        Me.Invalidate(invRect)
        selectedItem = -1 : selectedType = -1
    End Sub

    Public Sub clearHubs()
        If selectedType <> HUB_TYPE OrElse selectedItem < 0 Then
            Exit Sub
        End If
        Dim invRect As Rectangle
        If Not (myModelType = PICTOGRAM_TYPE) Then
            invRect = frmMain.EvenBiggerRectangle(Rectangle.Ceiling(myHubsGraphics.Item(selectedItem).GetBounds))
        Else
            invRect = frmMain.EvenBiggerRectangle(myHubs.Item(selectedItem).BoundingRectangle)
        End If
        Me.Invalidate(invRect)
        selectedItem = -1 : selectedType = -1
    End Sub

    Public Sub clearArrows()
        If selectedType <> CONNECTION_TYPE OrElse selectedItem < 0 Then
            Exit Sub
        End If
        Dim invRect As Rectangle = frmMain.EvenBiggerRectangle(Rectangle.Ceiling(myConnections.Item(selectedItem).GetBounds))
        Me.Invalidate(invRect)
        selectedItem = -1 : selectedType = -1
    End Sub

    Private Sub clearPoints()
        If selectedType <> ANCHOR_TYPE OrElse selectedItem < 0 Then
            Exit Sub
        End If
        Dim invRect As Rectangle
        Dim theLocation As Point = myAnchorPoints.Item(selectedItem).Location
        invRect = Nothing
        invRect.X = theLocation.X - 5
        invRect.Y = theLocation.Y - 5
        invRect.Width = 10
        invRect.Height = 10

        selectedItem = -1 : selectedType = -1

        Me.Invalidate(invRect)
    End Sub

    ''' <summary>
    ''' Each clear method acts only when the selection is of its own type, so at most one of these
    ''' calls does anything.
    ''' </summary>
    Public Sub clearAll()
        clearHubs()
        clearArrows()
        clearGraphics()
        clearPoints()
        clearText()
    End Sub

    ''' <summary>
    ''' Removes a connection and everything tied to it: its entries in both end hubs, all its anchor
    ''' points, its info, its path and its drawing-order slot. Both IDs in Hubs must be keys of
    ''' myHubs.
    ''' </summary>
    Public Sub deleteConnection(ByVal connectID As Integer)
        ' clearArrows reads the connection's path bounds, so it runs before the path is removed.
        clearArrows()
        Dim tempList2 As Generic.List(Of Integer) = myConnectionInfo.Item(connectID).Hubs
        For iii As Integer = 0 To 1
            Dim hubID As Integer = tempList2.Item(iii)
            ' A hub's Connections and ConnectedHubs are parallel lists: the entries at one index
            ' describe the same connection, so the same index is removed from both. Each of the
            ' two hubs must list connectID, or IndexOf gives -1 and RemoveAt throws.
            Dim removeConnID As Integer = myHubs(hubID).Connections.IndexOf(connectID)
            myHubs(hubID).Connections.RemoveAt(removeConnID)
            myHubs(hubID).ConnectedHubs.RemoveAt(removeConnID)
        Next
        Dim tempList As List(Of Int32) = myConnectionInfo.Item(connectID).AnchorPoints
        For iii As Integer = 0 To tempList.Count - 1
            myAnchorPoints.Remove(tempList.Item(iii))
        Next
        myConnectionInfo.Remove(connectID)
        myConnections.Remove(connectID)
        ' The connection must be in drawingOrderItem, or IndexOf gives -1 and RemoveAt throws. The
        ' same holds for the removals in deleteHub and deleteText.
        Dim removeOrderID As Integer = drawingOrderItem.IndexOf(connectID)
        drawingOrderItem.RemoveAt(removeOrderID)
        drawingOrderType.RemoveAt(removeOrderID)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Deletes a hub together with every connection attached to it, then removes the hub, its path
    ''' and its drawing-order slot.
    ''' </summary>
    Public Sub deleteHub(ByVal theHubID As Integer)
        Me.SuspendLayout()
        Dim rowdeleted As Integer
        ' clearHubs reads the hub's path or BoundingRectangle, so it runs before the hub is
        ' removed.
        clearHubs()
        Dim tempHub As BoxArrowHubData = myHubs(theHubID)
        'deleteConnection removes each connection from the hub's list, so walk it from the end.
        For iii As Integer = tempHub.Connections.Count - 1 To 0 Step -1
            Dim theArrow As Integer = tempHub.Connections.Item(iii)
            deleteConnection(theArrow)
        Next
        myHubs.Remove(theHubID)
        myHubsGraphics.Remove(theHubID)
        rowdeleted = drawingOrderItem.IndexOf(theHubID)
        drawingOrderItem.RemoveAt(rowdeleted)
        drawingOrderType.RemoveAt(rowdeleted)
        Me.ResumeLayout()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Removes one anchor from its connection and rebuilds the line. updateConnection treats the
    ''' first and last remaining IDs as the ends, so deleting an end anchor makes its neighbour the
    ''' new end.
    ''' </summary>
    Public Sub deleteAnchor(ByVal anchorID As Integer)
        Dim connection As Integer = myAnchorPoints(anchorID).ConnectionID
        myConnectionInfo.Item(connection).AnchorPoints.Remove(anchorID)
        ' clearPoints reads the anchor's Location from myAnchorPoints, so it has to run before the
        ' anchor is removed.
        clearPoints()
        myAnchorPoints.Remove(anchorID)
        updateConnection(connection)
        Me.Refresh()
    End Sub

    Public Sub deleteText(ByVal textID As Integer)
        ' clearText reads the bounds of the text's path, so it runs before the path is removed.
        clearText()
        Dim rowdeleted As Integer
        rowdeleted = drawingOrderItem.IndexOf(textID)
        drawingOrderItem.RemoveAt(rowdeleted)
        drawingOrderType.RemoveAt(rowdeleted)
        UserText.Remove(textID)
        UserTextGraphics.Remove(textID)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Rebuilds a connection's path. The ends restart at the two hub centres and are moved just
    ''' outside the hub edges; then a straight segment joins each pair of consecutive anchors. The
    ''' result replaces the pathToAdd field and the connection's entry in myConnections.
    ''' </summary>
    Public Sub updateConnection(ByVal connectID As Int32)
        'First define the first and last points as hub center points.
        'Then go through the point list of all the anchors of the connection.
        'Then move the first and last points out to the edges of their hubs
        'and add all of the segments to the graphicspath marked by connection ID.
        pathToAdd = New Drawing2D.GraphicsPath
        Dim myConnection As BoxArrowConnectInfo = myConnectionInfo.Item(connectID)
        Dim tempList As List(Of Integer) = myConnection.Hubs
        Dim hubCenter1 As New Point
        Dim hubCenter2 As New Point
        Dim anchorPointList As List(Of Int32)
        Dim anchorPointLocations As List(Of Point)
        Dim anchorPoint As BoxArrowAnchorInfo
        Dim anchorPoint2 As BoxArrowAnchorInfo
        ' This is the gap in pixels between a hub's edge and the end of its connection.
        Dim requiredSpace As Integer = 2
        'First identify the center point for 2 hubs and the Location of any starting and ending points.
        'Create the starting and ending points and add it to the list structure and connection structure
        hubCenter1.X = myHubs.Item(tempList.Item(0)).Location.X + myHubs.Item(tempList.Item(0)).Width / 2
        ' The centres are Doubles rounded to even when stored in the integer Points: X 10 and
        ' width 25 give 22.5, stored as 22.
        hubCenter1.Y = myHubs.Item(tempList.Item(0)).Location.Y + myHubs.Item(tempList.Item(0)).Height / 2
        hubCenter2.X = myHubs.Item(tempList.Item(1)).Location.X + myHubs.Item(tempList.Item(1)).Width / 2
        hubCenter2.Y = myHubs.Item(tempList.Item(1)).Location.Y + myHubs.Item(tempList.Item(1)).Height / 2
        anchorPointList = myConnection.AnchorPoints
        anchorPointLocations = New List(Of Point)
        ' A connection without anchors gets two new ones at the hub centres. From then on, the
        ' first and last entries of AnchorPoints are its two ends.
        If anchorPointList.Count = 0 Then
            anchorPoint = New BoxArrowAnchorInfo(True)
            anchorPoint.ConnectionID = connectID
            anchorPoint.Location = hubCenter1
            myAnchorPoints.Add(anchorPoint.MyID, anchorPoint)
            myConnection.AnchorPoints.Add(anchorPoint.MyID)
            anchorPointLocations.Add(hubCenter1)

            anchorPoint2 = New BoxArrowAnchorInfo(True)
            anchorPoint2.ConnectionID = connectID
            anchorPoint2.Location = hubCenter2
            myAnchorPoints.Add(anchorPoint2.MyID, anchorPoint2)
            myConnection.AnchorPoints.Add(anchorPoint2.MyID)
            anchorPointLocations.Add(hubCenter2)

        Else
            For countPoints As Integer = 0 To anchorPointList.Count - 1
                anchorPointLocations.Add(myAnchorPoints.Item(anchorPointList.Item(countPoints)).Location)
            Next
            ' The stored end locations are not used. Both ends restart from the hub centres on
            ' every call and are then pushed out to the hub edges, so moving a hub moves its
            ' connection ends with it.
            anchorPointLocations.Item(0) = hubCenter1
            anchorPointLocations.Item(anchorPointLocations.Count - 1) = hubCenter2
        End If
        'Now find the point where the next line segment intersect the extensions of the width and height of one of the hubs.
        'This is done by calculating the slope and y intercept (in terms of x location) values of the line segment using the present point and the hub's actual center location.
        'Identity the line segment X boundary points in terms of the hub width/2 + displacement value provided. Using the new X boundary points, test for a 
        'Y value at that location. If it falls within the hub boundaries, you have found your boundary location.
        'If NOT, then move immediately to the Y boundary points in terms of the hub height/2 + displacement value provided. Then use this to get the X value at this Y boundary
        'location and test to see if it falls within the hub's X boudary locations. If so, you have found your boundary location.
        '--------------------------------------------------------------------------------------
        For whichEnd As Integer = 0 To 1 Step 1
            'test the first point, then the last point.


            '--------------------------------------------------------------------------
            Dim firstStartingPoint As New Point
            Dim lastStartingPoint As New Point
            Dim newPoint As New Point
            'Set the firstStartingPoint to the first or last point in the anchor point list.
            'The list values are only changed after the displaced point has been calculated.
            newPoint.X = firstStartingPoint.X
            newPoint.Y = firstStartingPoint.Y
            'Reassign points here for each new point as determined.
            '-------------------------------
            If whichEnd = 0 Then
                firstStartingPoint = anchorPointLocations.Item(0)
                lastStartingPoint = anchorPointLocations.Item(1)
            Else
                firstStartingPoint = anchorPointLocations.Item(anchorPointLocations.Count - 1)
                lastStartingPoint = anchorPointLocations.Item(anchorPointLocations.Count - 2)
            End If
            'Tests for the box-arrow hub bounds to line off of as to start the tail of the arrow/connection.
            'If the first point and the second point are in the same place in X or Y value, then place the point at the same place
            'and displace it's X or Y location away from the hub.
            'note that the firstStartingPoint is always the one moving.
            'IN ALL CASES, after the new point is determined it will be stored in the point list.
            If firstStartingPoint.X = lastStartingPoint.X And firstStartingPoint.Y < lastStartingPoint.Y Then
                'Make the first point link to the center of the hub off the bottom of the hub.
                newPoint.X = firstStartingPoint.X
                ' The axis-aligned cases are settled first, so the slope below is never computed
                ' with a zero X difference. The top and bottom tests also never divide by a zero
                ' slope from a horizontal segment. Y grows downward, so a next point below the hub
                ' puts this end under its bottom edge, requiredSpace pixels out.
                newPoint.Y = myHubs.Item(tempList.Item(whichEnd)).Location.Y + myHubs.Item(tempList.Item(whichEnd)).Height + requiredSpace
            ElseIf firstStartingPoint.X = lastStartingPoint.X And firstStartingPoint.Y >= lastStartingPoint.Y Then
                newPoint.X = firstStartingPoint.X
                newPoint.Y = myHubs.Item(tempList.Item(whichEnd)).Location.Y - requiredSpace
            ElseIf firstStartingPoint.Y = lastStartingPoint.Y And firstStartingPoint.X < lastStartingPoint.X Then
                newPoint.X = myHubs.Item(tempList.Item(whichEnd)).Location.X + myHubs.Item(tempList.Item(whichEnd)).Width + requiredSpace
                newPoint.Y = firstStartingPoint.Y
            ElseIf firstStartingPoint.Y = lastStartingPoint.Y And firstStartingPoint.X >= lastStartingPoint.X Then
                newPoint.X = myHubs.Item(tempList.Item(whichEnd)).Location.X - requiredSpace
                newPoint.Y = firstStartingPoint.Y
                '-------------------------------------------------------
            Else
                'The center point of the box arrow is not parrallel with any other point, so now calculate the point Locations in respect
                'to the locations of the hub's boundaries.
                Dim notFound As Boolean = True 'limiting true/false flag which is toggled false when new point boundary locations are determined.

                Dim testX As Double
                Dim testY2 As Double
                Dim slope As Double
                Dim y_intercept As Double 'in terms of X location = 0...despite where actual x intercept lines at y=0.
                ' Example: first point (100,100) and next point (200,150) give slope 0.5 and
                ' intercept 50. For a hub spanning X 80 to 120 and Y 90 to 110, the right edge X
                ' 120 gives Y 110, so the end lands at (122,110).
                slope = (lastStartingPoint.Y - firstStartingPoint.Y) / (lastStartingPoint.X - firstStartingPoint.X)
                y_intercept = firstStartingPoint.Y - firstStartingPoint.X * slope
                Dim myHub As BoxArrowHubData = myHubs.Item(tempList.Item(whichEnd))
                testX = myHub.Location.X
                testY2 = slope * testX + y_intercept
                ' The left edge is used only when the line leaves towards the left (the next point
                ' has a smaller X), and the right edge only towards the right. The top and bottom
                ' tests run when neither side edge produced a crossing inside the hub's height.
                If testY2 <= myHub.Location.Y + myHub.Height And testY2 >= myHub.Location.Y And firstStartingPoint.X > lastStartingPoint.X Then
                    'FOUND it on the left side of the hub.
                    newPoint.X = testX - requiredSpace
                    newPoint.Y = testY2
                    notFound = False
                End If
                If notFound Then
                    'not found yet, so look to the right side of the Hub's boundary.
                    testX = myHub.Location.X + myHub.Width
                    testY2 = slope * testX + y_intercept
                    If testY2 <= myHub.Location.Y + myHub.Height And testY2 >= myHub.Location.Y And firstStartingPoint.X < lastStartingPoint.X Then
                        'FOUND it on the right side of the hub.
                        newPoint.X = testX + requiredSpace
                        newPoint.Y = testY2
                        notFound = False
                    End If
                End If
                'If not found yet, look at the top and bottom of the hub
                If notFound Then
                    'Look at the bottom of the Hub and transform the Y coordinate there into an X value for comparison
                    testY2 = myHub.Location.Y + myHub.Height
                    testX = (testY2 - y_intercept) / slope
                    If testX >= myHub.Location.X And testX <= myHub.Location.X + Me.Width And firstStartingPoint.Y < lastStartingPoint.Y Then
                        newPoint.X = testX
                        newPoint.Y = testY2 + requiredSpace
                        notFound = False
                    End If
                End If
                If notFound Then
                    'look at the top of the Hub and transform the Y coordinate there.
                    testY2 = myHub.Location.Y
                    testX = (testY2 - y_intercept) / slope
                    If testX >= myHub.Location.X And testX <= myHub.Location.X + Me.Width And firstStartingPoint.Y > lastStartingPoint.Y Then
                        newPoint.X = testX
                        newPoint.Y = testY2 - requiredSpace
                        notFound = False
                    End If
                End If
                '--------------------------------------------------------
            End If

            'ASSIGN THE NEW POINT LOCATION
            If whichEnd = 0 Then
                'Assign the new point to the point list.
                anchorPointLocations.Item(0) = newPoint
                ' Both the local list used for the path and the stored anchor are updated, so the
                ' end points are drawn and hit-tested where the line starts.
                myAnchorPoints.Item(anchorPointList(0)).Location = newPoint
            Else
                'Assign the new point to the point list.
                anchorPointLocations.Item(anchorPointLocations.Count - 1) = newPoint
                myAnchorPoints.Item(anchorPointList(anchorPointList.Count - 1)).Location = newPoint
            End If
        Next
        'With end points reset, create a line through all of the points from first to last
        For pointIndex As Integer = 0 To anchorPointLocations.Count - 2 Step 1
            pathToAdd.AddLine(anchorPointLocations(pointIndex), anchorPointLocations(pointIndex + 1))
        Next
        If myConnections.Keys.Contains(connectID) Then
            myConnections(connectID) = pathToAdd
        Else
            myConnections.Add(connectID, pathToAdd)
        End If

    End Sub

#End Region 'Private code


    ''' <summary>
    ''' Rebuilds the hit and selection path of a text item. The path is the measured text rectangle,
    ''' slightly enlarged and rotated about its centre by RotationAngle, which matches OnPaint up to
    ''' rounding. An ID with no path entry is left alone.
    ''' </summary>
    Public Sub UpdateTextPath(ByVal theID As Integer)
        If Not UserTextGraphics.Keys.Contains(theID) Then Exit Sub
        Dim theText As textDisplayData = UserText.Item(theID)
        Dim tempgraph As Graphics = Me.CreateGraphics
        Try
            ' The old path is disposed before its slot is replaced, so any earlier reference to it
            ' is unusable after this call.
            UserTextGraphics.Item(theID).Dispose()
            UserTextGraphics(theID) = New Drawing2D.GraphicsPath
            Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)

            Dim sizeText As SizeF = tempgraph.MeasureString(theText.Text, theText.Font)
            Dim realBoundaries As RectangleF = _
                    New RectangleF(theText.Location.X, theText.Location.Y, sizeText.Width, sizeText.Height)
            UserTextGraphics.Item(theID).AddRectangle(frmMain.SlightlyBiggerRectangle(Rectangle.Ceiling(realBoundaries)))
            'Find the center of the text
            Dim thispoint As New Point(0, 0)
            thispoint.X = CInt(realBoundaries.X + realBoundaries.Width / 2)
            thispoint.Y = CInt(realBoundaries.Y + realBoundaries.Height / 2)
            ' Rotate in a path around the center
            matrx.RotateAt(CSng(theText.RotationAngle), thispoint)
            UserTextGraphics.Item(theID).Transform(matrx)
            matrx.Dispose()

        Finally
            If tempgraph IsNot Nothing Then tempgraph.Dispose()
        End Try
        theText = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds a hub's hit and selection path from its Location and size, slightly enlarged and
    ''' rotated about the centre by RotationAngle. The ID must already have a myHubsGraphics entry;
    ''' otherwise nothing happens.
    ''' </summary>
    Public Sub UpdateHubPath(ByVal theID As Integer)
        If Not myHubsGraphics.Keys.Contains(theID) Then Exit Sub
        Dim theHubData As BoxArrowHubData = myHubs.Item(theID)
        Dim tempgraph As Graphics = Me.CreateGraphics
        Try
            myHubsGraphics.Item(theID).Dispose()
            myHubsGraphics(theID) = New Drawing2D.GraphicsPath
            'Handle the iconwalkthu process
            If Not myModelType = PICTOGRAM_TYPE Then
                'Make the Matrix prototype for rotations and translations.
                Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                'Set the outline around the hub with a complete rectangle.
                Dim realBoundaries As RectangleF = _
                        New RectangleF(theHubData.Location.X, theHubData.Location.Y, theHubData.Width, theHubData.Height)
                myHubsGraphics.Item(theID).AddRectangle(frmMain.SlightlyBiggerRectangle(Rectangle.Ceiling(realBoundaries)))
                'Find the center of the hub
                Dim thispoint As New Point(0, 0)
                thispoint.X = CInt(realBoundaries.X + realBoundaries.Width / 2)
                thispoint.Y = CInt(realBoundaries.Y + realBoundaries.Height / 2)
                matrx.RotateAt(CSng(theHubData.RotationAngle), thispoint)
                ' Rotate in a path around the center

                myHubsGraphics.Item(theID).Transform(matrx)
                matrx.Dispose()
            Else
                Dim matrx As New Matrix(1.0!, 0.0!, 0.0!, 1.0!, 0.0!, 0.0!)
                Dim realBoundaries As RectangleF = _
                        New RectangleF(theHubData.Location.X, theHubData.Location.Y, theHubData.Width, theHubData.Height)
                myHubsGraphics.Item(theID).AddRectangle(frmMain.SlightlyBiggerRectangle(Rectangle.Ceiling(realBoundaries)))
                Dim thispoint As New Point(0, 0)
                thispoint.X = CInt(realBoundaries.X + realBoundaries.Width / 2)
                thispoint.Y = CInt(realBoundaries.Y + realBoundaries.Height / 2)
                matrx.RotateAt(CSng(theHubData.RotationAngle), thispoint)
                myHubsGraphics.Item(theID).Transform(matrx)
                matrx.Dispose()
            End If
        Finally
            If tempgraph IsNot Nothing Then tempgraph.Dispose()
        End Try
        theHubData = Nothing
    End Sub

    ''' <summary>
    ''' Copies the points of every built path back into its graphicsData through
    ''' frmMain.UpdateGraphicsPathData. A graphic whose path OnPaint has not rebuilt yet (on a
    ''' display not shown since a load or an undo) still holds its points and is left as it is.
    ''' </summary>
    Public Sub UpdateAllGraphics()
        ' The loop runs over a copy of the keys, so it stays valid if the call changes
        ' DrawnGraphicsInfo. Changing a SortedList while enumerating its Keys throws
        ' InvalidOperationException.
        Dim DrawnGraphicsKeys As New List(Of Integer)
        For Each key As Integer In DrawnGraphics.Keys
            DrawnGraphicsKeys.Add(key)
        Next
        For Each key As Integer In DrawnGraphicsKeys
            frmMain.UpdateGraphicsPathData(DrawnGraphicsInfo(key), DrawnGraphics(key))
        Next
    End Sub

End Class
