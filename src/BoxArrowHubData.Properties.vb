' Holds the state of one diagram hub: its position, size, rotation, scale, text, images,
' connection lists and cached outline points. The Location, Width, Height, RotationAngle and Text
' setters store the value and then ask frmMain.activeDisplay to rebuild this hub's path by HubID,
' so geometry changes reach the display at once. The other setters only store their value. The
' rotate, enlarge and shrink methods step the angle by 5 degrees or the scale by 0.02, then hand
' the previous scale to RefreshImage. Dispose releases SavedImage and no other image.
<Serializable()> _
Partial Public Class BoxArrowHubData
    Implements IDisposable

    Private mLocation As Point
    Private mType As String
    Private mWidth As Integer
    Private mHeight As Integer
    Private mText As String
    Private mConnections As List(Of Integer)
    Private mConnectedHubs As List(Of Integer)
    ''' <summary>
    ''' Identifier each geometry setter passes to UpdateHubPath, so it should be set before
    ''' Location, Width, Height, RotationAngle or Text is assigned.
    ''' </summary>
    Public HubID As Integer
    Private mRotationAngle As Integer
    Private mScale As Single
    Private mSavedImage As Image
    Private mImage As Image
    Private mShowImage As Boolean
    ''' <summary>
    ''' Array stored and returned by reference through PointSet, so changes a caller makes to it
    ''' change this hub's points too.
    ''' </summary>
    Private mPoints() As Point
    Private mBoundRect As Rectangle

    Property Location() As Point
        Get
            Return mLocation
        End Get
        Set(ByVal value As Point)
            mLocation = value
            ' The call comes after the store, so the rebuilt path uses the new value;
            ' frmMain.activeDisplay must exist whenever this setter runs.
            frmMain.activeDisplay.UpdateHubPath(HubID)
        End Set
    End Property

    Property Width() As Integer
        Get
            Return mWidth
        End Get
        Set(ByVal value As Integer)
            mWidth = value
            frmMain.activeDisplay.UpdateHubPath(HubID)
        End Set
    End Property

    Property Height() As Integer
        Get
            Return mHeight
        End Get
        Set(ByVal value As Integer)
            mHeight = value
            frmMain.activeDisplay.UpdateHubPath(HubID)
        End Set
    End Property

    Property RotationAngle() As Integer
        Get
            Return mRotationAngle
        End Get
        Set(ByVal value As Integer)
            mRotationAngle = value
            frmMain.activeDisplay.UpdateHubPath(HubID)
        End Set
    End Property


    Property ConnectedHubs() As List(Of Integer)
        Get
            Return mConnectedHubs
        End Get
        Set(ByVal value As List(Of Integer))
            mConnectedHubs = value
        End Set
    End Property

    Property Connections() As List(Of Integer)
        Get
            Return mConnections
        End Get
        Set(ByVal value As List(Of Integer))
            mConnections = value
        End Set
    End Property
    Property SavedImage() As Image
        Get
            Return mSavedImage
        End Get
        Set(ByVal value As Image)
            mSavedImage = value
        End Set
    End Property

    Property ShowImage() As Boolean
        Get
            Return mShowImage
        End Get
        Set(ByVal value As Boolean)
            mShowImage = value
        End Set
    End Property


    Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            ' myModelType is tested as a Boolean: when true, the box is resized to fit the new
            ' text before the path is rebuilt.
            If frmMain.activeDisplay.myModelType Then

                Using g As Graphics = frmMain.CreateGraphics
                    Dim s As SizeF
                    Dim hT As BoxArrowHubType
                    hT = frmMain.HubTypes.Item(mType)
                    ' An extra "w" is measured to leave about one character of padding, so text
                    ' "ab" is measured as "abw"; mType must already be a key in HubTypes.
                    s = g.MeasureString(mText & "w", hT.Font)
                    ' Fields are written directly rather than through Width and Height, so only
                    ' the single UpdateHubPath call below runs, and the Single sizes are converted
                    ' to whole pixels.
                    mWidth = s.Width
                    mHeight = s.Height
                End Using

            End If
            frmMain.activeDisplay.UpdateHubPath(HubID)
        End Set
    End Property

    Property Scale() As Single
        Get
            Return mScale
        End Get
        Set(ByVal value As Single)
            mScale = value
        End Set
    End Property
    Property Image() As Image
        Get
            Return mImage
        End Get
        Set(ByVal value As Image)
            mImage = value
        End Set
    End Property
    Property PointSet() As Point()
        Get
            Return mPoints
        End Get
        Set(ByVal value As Point())
            mPoints = value
        End Set
    End Property

    Property BoundingRectangle() As Rectangle
        Get
            Return mBoundRect
        End Get
        Set(ByVal value As Rectangle)
            mBoundRect = value
        End Set
    End Property

    Property HubType() As String
        Get
            Return mType
        End Get
        Set(ByVal value As String)
            mType = value
        End Set
    End Property


    Sub RotateCounterClockwise()
        Dim oldScale As Double = mScale

        ' Counter-clockwise adds 5 degrees and wraps past 360, so 358 becomes 363 and then 3;
        ' exactly 360 is kept.
        mRotationAngle += 5
        If mRotationAngle > 360 Then
            mRotationAngle -= 360
        End If
        ' Rotation leaves the scale unchanged, so the old scale passed here equals the current
        ' one.
        RefreshImage(oldScale)

    End Sub

    Sub RotateClockwise()
        Dim oldScale As Double = mScale
        ' Clockwise subtracts 5 degrees and wraps below 0, so 2 becomes -3 and then 357; 0 itself
        ' is kept.
        mRotationAngle -= 5
        If mRotationAngle < 0 Then
            mRotationAngle += 360
        End If
        RefreshImage(oldScale)

    End Sub
    Sub Enlarge()
        Dim oldScale As Double = mScale
        ' Enlarging has no upper bound.
        mScale += 0.02

        RefreshImage(oldScale)


    End Sub

    Sub Shrink()
        Dim oldScale As Double = mScale

        ' The new scale is applied first and checked afterwards, and SavedImage must not be
        ' Nothing.
        mScale -= 0.02
        Dim minDim As Single
        ' The smaller side of SavedImage at the new scale must stay at least 2 pixels: a 40x100
        ' image shrunk from 0.06 to 0.04 gives 1.6, so the scale is put back and a warning shown.
        minDim = System.Math.Min(Me.mSavedImage.Width * Me.mScale, Me.mSavedImage.Height * mScale)
        If (minDim < 2) Then
            ' hit a boundary set it back
            mScale = mScale + 0.02
            Beep()
            MsgBox("Scale below minimum size limit!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error")
        Else
            RefreshImage(oldScale)
        End If

    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Only SavedImage is disposed here; the Image property is left to whoever owns it.
                If Not Me.SavedImage Is Nothing Then
                    Me.SavedImage.Dispose()
                End If
            End If
        End If
        ' The flag is set even when disposing is False, so later calls do nothing.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
