''' <summary>
''' A dialog for editing a hub type's back color, border color, border style, border width, shape,
''' font and text color, with a live preview of one example hub on samplePanel. The constructor
''' loads the type's values into the controls, builds a 20 by 10 sample hub and then enables
''' UpdateSample. Each control change calls UpdateSample, which writes the control values into
''' sampleHubType, rebuilds the hit-test path and repaints both the preview and the main form's
''' active display. The samplePanel mouse handlers let the user move the sample or resize it by its
''' corner handles. The Paint handler draws the sample and records hubRect, which MouseDown later
''' reads to compute drag offsets.
''' </summary>
Public Class frmHubProperties
    Dim oldHub As Boolean
    Public sampleHub As BoxArrowHubData
    Public sampleHubType As BoxArrowHubType
    Public sampleHubPath As Drawing2D.GraphicsPath
    Public turnOn As Boolean

    Dim mNWSelected As Boolean = False
    Dim mNESelected As Boolean = False
    Dim mSWSelected As Boolean = False
    Dim mSESelected As Boolean = False
    Dim isMoving As Boolean = False
    Dim offsetX As Double
    Dim offsetY As Double
    Dim hubRect As RectangleF

    Public Sub New(ByRef sampleHubTypeIn As BoxArrowHubType)
        InitializeComponent()

        ' The assignments to boxStyle, boxWidth and boxShape below raise their change events, and
        ' those events call UpdateSample; turnOn stays False until the sample hub is set up, so
        ' those early calls return at once.
        turnOn = False
        Me.Text = "Properties of : " & sampleHubTypeIn.MyType.Clone()

        sampleHub = New BoxArrowHubData(True)
        sampleHubPath = New Drawing2D.GraphicsPath

        sampleHubType = sampleHubTypeIn

        Me.boxBackColor.BackColor = sampleHubType.BackColor
        Me.boxBorderColor.BackColor = sampleHubType.BorderColor
        Me.boxStyle.SelectedIndex = sampleHubType.BorderStyle
        Me.boxWidth.Value = sampleHubType.BorderWidth
        Me.boxShape.SelectedIndex = sampleHubType.Shape

        sampleHub.Width = 20
        sampleHub.Height = 10
        sampleHub.HubID = 0
        sampleHub.HubType = sampleHubType.MyType.Clone
        sampleHub.RotationAngle = 0

        Me.boxShape.SelectedIndex = sampleHubType.Shape
        sampleHub.Text = "Example"
        ' Centres the sample in the panel; for a 200 by 100 panel this places the hub at (90, 45).
        sampleHub.Location = New Point((samplePanel.Width - sampleHub.Width) / 2, (samplePanel.Height - sampleHub.Height) / 2)

        ' Only now may UpdateSample copy control values into sampleHubType and build the first
        ' sampleHubPath.
        turnOn = True
        UpdateSample()
    End Sub

    Private Sub frmHubProperties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, boxStyle.KeyDown, boxWidth.KeyDown, boxShape.KeyDown, fontButton.KeyDown
        ' Forwards Ctrl+N, Ctrl+S and Ctrl+O to the main form's menu items so those shortcuts
        ' still work while this dialog or one of its controls has focus.
        Select Case e.KeyData
            Case Keys.Control Or Keys.N
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.S
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.O
                frmMain.OpenToolStripMenuItem.PerformClick()
            Case Else

        End Select
    End Sub

    Private Sub boxBorderColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxBorderColor.Click
        Dim thisColor As Color
        Dim myColorDialog As ColorDialog = New ColorDialog
        ' The dialog opens on the swatch's current color; Cancel leaves both the swatch and the
        ' sample unchanged.
        myColorDialog.Color = boxBorderColor.BackColor

        ' Update the box color if the user clicks OK 
        If myColorDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            thisColor = myColorDialog.Color
        End If
        ' The swatch itself holds the chosen color; UpdateSample reads it back from BackColor.
        boxBorderColor.BackColor = thisColor
        UpdateSample()
    End Sub
    Private Sub boxStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxStyle.SelectedIndexChanged
        UpdateSample()
    End Sub
    Private Sub boxWidth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxWidth.ValueChanged
        UpdateSample()
    End Sub
    Private Sub boxBackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxBackColor.Click
        Dim thisColor As Color
        Dim myColorDialog As ColorDialog = New ColorDialog
        myColorDialog.Color = boxBackColor.BackColor

        ' Update the box color if the user clicks OK 
        If myColorDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            thisColor = myColorDialog.Color
        End If
        boxBackColor.BackColor = thisColor
        UpdateSample()
    End Sub
    Private Sub boxShape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxShape.SelectedIndexChanged
        UpdateSample()
    End Sub

    Private Sub fontButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fontButton.Click
        Dim myFont As Font

        ' A separate copy of the current font seeds the dialog, so the hub type's own font object
        ' is not handed to the dialog.
        myFont = New Font(sampleHubType.Font.Name, sampleHubType.Font.Size, sampleHubType.Font.Style)
        FontDialog1.Font = myFont
        FontDialog1.ShowColor = True
        FontDialog1.Color = sampleHubType.TextColor
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Font and text color go straight into sampleHubType because there is no control for
            ' UpdateSample to read them from, so UpdateSample cannot overwrite them.
            sampleHubType.Font = FontDialog1.Font
            sampleHubType.TextColor = FontDialog1.Color

            UpdateSample()
        End If
        ' The font built above is let go unless the hub type took it back from the dialog.
        If sampleHubType.Font IsNot myFont Then myFont.Dispose()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Nothing is copied here; sampleHubType already holds whatever UpdateSample and
        ' fontButton_Click wrote while the dialog was open.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub samplePanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles samplePanel.MouseDown
        ' Corner handles are tested before the hub body, so a click on a handle that overlaps the
        ' body resizes rather than moves. The offsets hold the gap between the hub's edge and the
        ' selection rectangle's edge, so that edge tracks the cursor without jumping. For example,
        ' a hub at X=100 with hubRect at X=96 gives offsetX=4.
        If frmMain.mNWRect.Contains(e.Location) And e.Button = Windows.Forms.MouseButtons.Left Then
            mNWSelected = True
            offsetX = sampleHub.Location.X - hubRect.Location.X
            offsetY = sampleHub.Location.Y - hubRect.Location.Y
        ElseIf frmMain.mNERect.Contains(e.Location) And e.Button = Windows.Forms.MouseButtons.Left Then
            mNESelected = True
            offsetX = hubRect.Location.X + hubRect.Width - (sampleHub.Location.X + sampleHub.Width)
            offsetY = sampleHub.Location.Y - hubRect.Location.Y
        ElseIf frmMain.mSWRect.Contains(e.Location) And e.Button = Windows.Forms.MouseButtons.Left Then
            mSWSelected = True
            offsetX = sampleHub.Location.X - hubRect.Location.X
            offsetY = hubRect.Location.Y + hubRect.Height - (sampleHub.Location.Y + sampleHub.Height)
        ElseIf frmMain.mSERect.Contains(e.Location) And e.Button = Windows.Forms.MouseButtons.Left Then
            mSESelected = True
            offsetX = hubRect.Location.X + hubRect.Width - (sampleHub.Location.X + sampleHub.Width)
            offsetY = hubRect.Location.Y + hubRect.Height - (sampleHub.Location.Y + sampleHub.Height)
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And sampleHubPath.IsVisible(e.X, e.Y) Then
            offsetX = e.X - sampleHub.Location.X
            offsetY = e.Y - sampleHub.Location.Y
            isMoving = True

        End If
    End Sub

    Private Sub samplePanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles samplePanel.MouseMove
        ' With no button held, only the cursor shape changes to show what a press would do; NW and
        ' SE share one diagonal cursor and NE and SW share the other.
        If e.Button = Windows.Forms.MouseButtons.None Then
            If frmMain.mNWRect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNWSE
            ElseIf frmMain.mNERect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNESW
            ElseIf frmMain.mSWRect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNESW
            ElseIf frmMain.mSERect.Contains(e.Location) Then
                Me.Cursor = Cursors.SizeNWSE
            ElseIf sampleHubPath.IsVisible(e.X, e.Y) Then
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Arrow
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            'Ensure that the hub is not sized too small
            Dim minHubSize As Integer = 10
            Dim newx As Integer
            Dim newy As Integer
            Dim newh As Double
            Dim neww As Double

            'Check mouse state flags to determine proper course of action
            If mNWSelected Then
                '#####################' NW Selected
                neww = Math.Max((sampleHub.Location.X + sampleHub.Width) - (e.X + offsetX), minHubSize)
                ' The new left edge is the cursor plus the stored offset, and the width is what
                ' remains up to the fixed right edge. With right edge 120, offsetX 4 and the
                ' cursor at 90, the width is 26; with the cursor at 118 the raw width is -2, which
                ' is clamped to 10.
                newh = Math.Max((sampleHub.Location.Y + sampleHub.Height) - (e.Y + offsetY), minHubSize)

                ' The right and bottom edges stay put, so a size held at the minimum stops the hub.
                sampleHub.Location = New Point(sampleHub.Location.X + sampleHub.Width - neww, sampleHub.Location.Y + sampleHub.Height - newh)
                sampleHub.Width = neww
                sampleHub.Height = newh
                UpdateHubPath()
            ElseIf mNESelected Then
                '#####################' NE Selected
                newx = sampleHub.Location.X
                ' The left edge is held at newx and the right edge follows the cursor minus the
                ' offset; the top moves as in the NW case.
                neww = Math.Max((e.X - offsetX) - newx, minHubSize)
                newh = Math.Max((sampleHub.Location.Y + sampleHub.Height) - (e.Y + offsetY), minHubSize)

                sampleHub.Location = New Point(newx, sampleHub.Location.Y + sampleHub.Height - newh)
                sampleHub.Width = neww
                sampleHub.Height = newh
                UpdateHubPath()
            ElseIf mSWSelected Then
                '#####################' SW Selected
                newy = sampleHub.Location.Y
                neww = Math.Max((sampleHub.Location.X + sampleHub.Width) - (e.X + offsetX), minHubSize)
                ' The top edge is held at newy and the bottom follows the cursor; the left moves
                ' as in the NW case.
                newh = Math.Max(e.Location.Y - offsetY - newy, minHubSize)

                sampleHub.Location = New Point(sampleHub.Location.X + sampleHub.Width - neww, newy)
                sampleHub.Width = neww
                sampleHub.Height = newh
                UpdateHubPath()
            ElseIf mSESelected Then
                '#####################' SE Selected
                neww = Math.Max((e.X - offsetX) - (sampleHub.Location.X), minHubSize)
                ' Only width and height change, so the top-left corner stays fixed and no new
                ' location is needed.
                newh = Math.Max((e.Location.Y - offsetY) - (sampleHub.Location.Y), minHubSize)

                sampleHub.Width = neww
                sampleHub.Height = newh
                UpdateHubPath()
            ElseIf isMoving Then
                '#####################' Hub Selected
                Me.Cursor = Cursors.Cross

                ' With the offset of (10,5) from MouseDown, moving the cursor to (130,70) places
                ' the hub at (120,65).
                sampleHub.Location = New Point(e.X - offsetX, e.Y - offsetY)
                UpdateHubPath()
            End If

            ' Repainting the form also repaints samplePanel, which redraws the sample and
            ' refreshes hubRect for the next press.
            Me.Refresh()
        End If

    End Sub

    Private Sub samplePanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles samplePanel.MouseUp
        ' Set a Flag
        mNWSelected = False
        mNESelected = False
        mSWSelected = False
        mSESelected = False
        isMoving = False
    End Sub

    Private Sub samplePanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles samplePanel.Paint
        With sampleHub
            Dim centerX As Single = .Location.X + .Width / 2
            Dim centerY As Single = .Location.Y + .Height / 2
            Dim angle As Double = (.RotationAngle Mod 360) / 180.0 * Math.PI
            ' With Append order, the three transforms move the hub centre to the origin, rotate
            ' there and move it back, so the sample rotates about its own centre.
            e.Graphics.TranslateTransform(-centerX, -centerY, Drawing2D.MatrixOrder.Append)
            e.Graphics.RotateTransform(.RotationAngle, Drawing2D.MatrixOrder.Append)
            e.Graphics.TranslateTransform(centerX, centerY, Drawing2D.MatrixOrder.Append)

            'select the border and background brushes
            Dim BorderPen As Pen = New Drawing.Pen(sampleHubType.BorderColor)
            BorderPen.Width = sampleHubType.BorderWidth
            ' Style indexes 0 to 4 select a dash pattern; any other value keeps the pen's default
            ' solid line.
            Select Case sampleHubType.BorderStyle
                Case 0
                    BorderPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid
                Case 1
                    BorderPen.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                Case 2
                    BorderPen.DashStyle = Drawing.Drawing2D.DashStyle.Dot
                Case 3
                    BorderPen.DashStyle = Drawing.Drawing2D.DashStyle.DashDot
                Case 4
                    BorderPen.DashStyle = Drawing.Drawing2D.DashStyle.DashDotDot
            End Select
            Dim BackBrush As SolidBrush = New SolidBrush(sampleHubType.BackColor)

            'draw the hub
            Dim myPath As Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath
            Dim myRect As New RectangleF(.Location.X, .Location.Y, .Width, .Height)
            Dim textRect = myRect

            Select Case sampleHubType.Shape
                Case BoxArrowHubType.HubShape.Rectangle
                    '######### Rectangle
                    myPath.AddRectangle(myRect)
                Case BoxArrowHubType.HubShape.RoundedRect
                    '######### Rounded Rectangle
                    Dim radius As Integer = 10
                    ' The rounded shape comes back from frmMain as a complete path, so the empty
                    ' path created above is disposed before it is replaced.
                    myPath.Dispose()
                    myPath = frmMain.RoundRectFromRect(myRect, radius, sampleHubType.BorderWidth)
                Case BoxArrowHubType.HubShape.Circle
                    '######### Ellipse
                    myPath.AddEllipse(myRect)
                Case BoxArrowHubType.HubShape.Trapezoid
                    '######### Trapezoid
                    myPath.AddPolygon(frmMain.TrapFromRect(myRect, 15))
                Case BoxArrowHubType.HubShape.Parallelogram
                    '######### Parallelogram
                    myPath.AddPolygon(frmMain.ParFromRect(myRect, 15))
                Case BoxArrowHubType.HubShape.Diamond
                    '######### Diamond
                    myPath.AddPolygon(frmMain.DiamondFromRect(myRect))
                Case BoxArrowHubType.HubShape.Pentagon
                    '######### Pentagon
                    myPath.AddPolygon(frmMain.PentFromRect(myRect))
                Case BoxArrowHubType.HubShape.Hexagon
                    '######### Hexagon
                    myPath.AddPolygon(frmMain.HexFromRect(myRect))
            End Select
            e.Graphics.FillPath(BackBrush, myPath)
            e.Graphics.DrawPath(BorderPen, myPath)

            '######### Text
            Dim stringSize As SizeF = e.Graphics.MeasureString(.Text, sampleHubType.Font)
            Dim stringWidth As Single = stringSize.Width
            Dim stringHeight As Single = stringSize.Height
            Dim center As New PointF(myRect.X + (myRect.Width / 2), myRect.Y + (myRect.Height / 2))
            ' The brush that filled the background is reused to draw the text by changing its
            ' color.
            BackBrush.Color = sampleHubType.TextColor

            Using sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                If (.ShowImage) Then
                    'draw the image
                    'Here, the image is positioned at the bottom of the hub, and the center of the image is aligned
                    '     with the center of the hub.
                    Dim imageWidth As Integer = .SavedImage.Width
                    Dim imageHeight As Integer = .SavedImage.Height

                    Dim imageArea As New RectangleF
                    ' The image is centred horizontally on the hub and sits on its bottom edge,
                    ' clamped to stay inside the hub rectangle. For a 40 by 20 hub at (100,50) and
                    ' a 30 by 10 image, the image area is 30 by 10 at (105,60).
                    imageArea = New RectangleF(Math.Max(textRect.Location.X, center.X - (imageWidth / 2)), _
                                                Math.Max(textRect.Location.Y, textRect.Location.Y + textRect.Height - imageHeight), _
                                                Math.Min(imageWidth, textRect.Width), _
                                                Math.Min(imageHeight, textRect.Height))
                    e.Graphics.DrawImageUnscaledAndClipped(.SavedImage, Rectangle.Ceiling(imageArea))
                    'move the text baseline to the top of the image
                    sf.LineAlignment = StringAlignment.Far
                Else
                    sf.LineAlignment = StringAlignment.Center
                End If

                e.Graphics.DrawString(.Text, sampleHubType.Font, BackBrush, textRect, sf)

            End Using

            BackBrush.Dispose()
            BorderPen.Dispose()
            myPath.Dispose()

            ' sampleHubPath is already rotated by UpdateSample or UpdateHubPath, so the transform
            ' is cleared first to avoid rotating the selection box a second time.
            e.Graphics.ResetTransform()

            ' draw the selection box around the hub
            Dim oldRect As RectangleF = sampleHubPath.GetBounds

            ' hubRect is the axis-aligned box around the rotated path; MouseDown uses it to
            ' compute corner offsets, so offsets always come from the last paint.
            hubRect = frmMain.SlightlyBiggerRectangle(Rectangle.Round(oldRect))
            Using hubPath As Drawing2D.GraphicsPath = frmMain.MakeSelectionPath(hubRect, True)
                e.Graphics.DrawPath(frmMain.m_SelectionPen, hubPath)
            End Using

        End With

    End Sub

    Private Sub UpdateSample()
        'This procedure updates the sample hub according to the current settings
        If Not turnOn Then
            Exit Sub
        End If

        ' The controls are the source of truth for these five properties; each change copies all
        ' of them, not only the one that changed.
        sampleHubType.BackColor = boxBackColor.BackColor
        sampleHubType.BorderColor = boxBorderColor.BackColor
        sampleHubType.BorderStyle = boxStyle.SelectedIndex
        sampleHubType.BorderWidth = boxWidth.Value
        sampleHubType.Shape = boxShape.SelectedIndex
        sampleHub.ShowImage = False

        ' The old path is disposed before a new one replaces it; sampleHubPath drives hit-testing
        ' in the mouse handlers and the selection box in Paint.
        sampleHubPath.Dispose()
        Using MyGraphics As Graphics = Me.CreateGraphics
            sampleHubPath = New Drawing2D.GraphicsPath

            With sampleHub
                'Here, the graphics path is drawn from the hub rectangle
                Dim trafoMatrix As New Drawing.Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
                Dim myrect As New RectangleF(.Location.X, .Location.Y, .Width, .Height)
                ' The hit-test area is a slightly enlarged rectangle around the hub, not the drawn
                ' shape, so the corners of a diamond or an ellipse still count as the hub.
                sampleHubPath.AddRectangle(frmMain.SlightlyBiggerRectangle(Rectangle.Ceiling(myrect)))
                Dim center As New Point(0, 0)
                center.X = myrect.X + (myrect.Width / 2)
                center.Y = (myrect.Y + (myrect.Height / 2))
                'Get the center of the hub and use it as the basis for rotation
                trafoMatrix.RotateAt(.RotationAngle, center)
                sampleHubPath.Transform(trafoMatrix)
                trafoMatrix.Dispose()
            End With

        End Using

        Me.samplePanel.Refresh()
        ' The main form's display is refreshed as well, so it picks up the edited hub type while
        ' this dialog is still open.
        frmMain.activeDisplay.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds only the hit-test path during a drag, after the hub's size or location changes,
    ''' without copying the control values again as UpdateSample does.
    ''' </summary>
    Private Sub UpdateHubPath()
        Using MyGraphics As Graphics = Me.CreateGraphics
            sampleHubPath.Dispose()
            sampleHubPath = New Drawing2D.GraphicsPath

            With sampleHub
                'Here, the graphics path is drawn from the hub rectangle
                Dim trafoMatrix As New Drawing.Drawing2D.Matrix(1, 0, 0, 1, 0, 0)
                Dim myrect As New RectangleF(.Location.X, .Location.Y, .Width, .Height)
                sampleHubPath.AddRectangle(frmMain.SlightlyBiggerRectangle(Rectangle.Ceiling(myrect)))
                Dim center As New Point(0, 0)
                center.X = myrect.X + (myrect.Width / 2)
                center.Y = (myrect.Y + (myrect.Height / 2))
                'Get the center of the hub and use it as the basis for rotation
                trafoMatrix.RotateAt(.RotationAngle, center)
                sampleHubPath.Transform(trafoMatrix)
                trafoMatrix.Dispose()
            End With

        End Using

    End Sub


End Class
