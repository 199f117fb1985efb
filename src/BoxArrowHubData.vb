''' <summary>
''' Construction and icon geometry of BoxArrowHubData; the properties are in
''' BoxArrowHubData.Properties.vb.
''' </summary>
Partial Public Class BoxArrowHubData

    ''' <summary>
    ''' withID True takes a fresh HubID from frmMain.PullNewID; False leaves HubID for the caller
    ''' to set. PointSet starts with the four corners and the connection lists start empty.
    ''' </summary>
    Public Sub New(ByVal withID As Boolean)
        If withID Then
            Me.HubID = frmMain.PullNewID
        End If
        mScale = 1
        mPoints = New Point(3) {}
        mConnections = New List(Of Integer)
        mConnectedHubs = New List(Of Integer)
    End Sub

    ''' <summary>
    ''' Recomputes a pictogram icon's corners (PointSet: top-left, top-right, bottom-left,
    ''' bottom-right) from SavedImage's size, Scale and RotationAngle, about the icon's centre,
    ''' and the bounding square around them. The centre is found from Location with oldScale, the
    ''' scale the icon had before the change; Location then moves so the centre stays put.
    ''' </summary>
    Public Sub RefreshImage(ByVal oldScale As Double)
        If mSavedImage Is Nothing Then Exit Sub
        Dim centerX As Double = mLocation.X + mSavedImage.Width * oldScale / 2
        Dim centerY As Double = mLocation.Y + mSavedImage.Height * oldScale / 2
        Dim halfW As Double = mSavedImage.Width * mScale / 2
        Dim halfH As Double = mSavedImage.Height * mScale / 2
        mLocation = New Point(CInt(centerX - halfW), CInt(centerY - halfH))

        ' A growing angle turns the icon counterclockwise on the screen, whose Y axis points down.
        Dim angle As Double = mRotationAngle * Math.PI / 180
        Dim cosA As Double = Math.Cos(angle)
        Dim sinA As Double = Math.Sin(angle)
        Dim cornerX() As Double = {-halfW, halfW, -halfW, halfW}
        Dim cornerY() As Double = {-halfH, -halfH, halfH, halfH}
        Dim newPoints(3) As Point
        Dim maxX As Double = 0
        Dim maxY As Double = 0
        For ii As Integer = 0 To 3
            Dim dx As Double = cornerX(ii) * cosA + cornerY(ii) * sinA
            Dim dy As Double = cornerY(ii) * cosA - cornerX(ii) * sinA
            newPoints(ii) = New Point(CInt(centerX + dx), CInt(centerY + dy))
            maxX = Math.Max(maxX, Math.Abs(dx))
            maxY = Math.Max(maxY, Math.Abs(dy))
        Next
        mPoints = newPoints

        ' The square's side is the larger extent plus 5, as a dropped icon's square has.
        Dim side As Integer = CInt(2 * Math.Max(maxX, maxY)) + 5
        mBoundRect = New Rectangle(CInt(centerX - side / 2), CInt(centerY - side / 2), side, side)
    End Sub

End Class
