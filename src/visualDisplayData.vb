''' <summary>
''' Captures the visual state of a visualDisplay so it can be stored and later applied back to a
''' display. FillMe reads the display into the public fields and DumpMe writes those fields onto a
''' display. The background image is copied with Image.Clone on both paths, so the snapshot and the
''' display never hold the same Image instance. Every keyed collection and list is passed through
''' frmMain.CloneMe and cast back to its declared type. Dispose releases the values in the five
''' sorted lists and the background image, so it expects FillMe to have filled those fields first.
''' </summary>
<Serializable()> Public Class visualDisplayData
    Implements IDisposable

    Public mType As Integer
    Public mHubTypes As List(Of BoxArrowHubType)
    Public mText As String
    Public mBackImage As Image
    Public mBackColor As Color
    Public mDrawingOrderItem As List(Of Integer)
    Public mDrawingOrderType As List(Of Integer)
    Public mHubs As SortedList(Of Integer, BoxArrowHubData)
    Public mConnectionInfo As SortedList(Of Integer, BoxArrowConnectInfo)
    Public mAnchorPoints As SortedList(Of Integer, BoxArrowAnchorInfo)
    Public mDrawnGraphicsInfo As SortedList(Of Integer, graphicsData)
    Public mUserText As SortedList(Of Integer, textDisplayData)

    ''' <summary>
    ''' When disposing is True, this disposes every value in mHubs, mConnectionInfo, mAnchorPoints,
    ''' mDrawnGraphicsInfo and mUserText, then mBackImage if one is held. The disposedValue guard
    ''' makes any second call do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                For Each key As Integer In Me.mHubs.Keys
                    Me.mHubs.Item(key).Dispose()
                Next
                For Each key As Integer In Me.mConnectionInfo.Keys
                    Me.mConnectionInfo.Item(key).Dispose()
                Next
                For Each key As Integer In Me.mAnchorPoints.Keys
                    Me.mAnchorPoints.Item(key).Dispose()
                Next
                For Each key As Integer In Me.mDrawnGraphicsInfo.Keys
                    Me.mDrawnGraphicsInfo.Item(key).Dispose()
                Next
                For Each key As Integer In Me.mUserText.Keys
                    Me.mUserText.Item(key).Dispose()
                Next
                If Me.mBackImage IsNot Nothing Then Me.mBackImage.Dispose()
            End If
        End If
        ' This is set outside the disposing branch, so a call with False also marks the object as
        ' disposed even though nothing was released.
        Me.disposedValue = True
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls
    Public Sub New()
        MyBase.New()

    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Copies in the same order DumpMe writes back. Each CType throws InvalidCastException if
    ''' CloneMe returns something other than the declared collection type.
    ''' </summary>
    Public Sub FillMe(ByVal thisDisplay As visualDisplay)

        Me.mType = thisDisplay.myModelType
        If (thisDisplay.BackgroundImage IsNot Nothing) Then
            ' Because the Image is cloned, the Dispose of this object releases only its own copy
            ' and leaves the display's background image intact.
            Me.mBackImage = CType(thisDisplay.BackgroundImage.Clone(), Image)
        Else
            Me.mBackImage = Nothing
        End If
        Me.mBackColor = thisDisplay.BackColor
        Me.mDrawingOrderItem = CType(frmMain.CloneMe(thisDisplay.drawingOrderItem), List(Of Integer))
        Me.mDrawingOrderType = CType(frmMain.CloneMe(thisDisplay.drawingOrderType), List(Of Integer))
        Me.mHubs = CType(frmMain.CloneMe(thisDisplay.myHubs), SortedList(Of Integer, BoxArrowHubData))
        Me.mConnectionInfo = CType(frmMain.CloneMe(thisDisplay.myConnectionInfo), SortedList(Of Integer, BoxArrowConnectInfo))
        Me.mAnchorPoints = CType(frmMain.CloneMe(thisDisplay.myAnchorPoints), SortedList(Of Integer, BoxArrowAnchorInfo))
        Me.mDrawnGraphicsInfo = CType(frmMain.CloneMe(thisDisplay.DrawnGraphicsInfo), SortedList(Of Integer, graphicsData))
        Me.mUserText = CType(frmMain.CloneMe(thisDisplay.UserText), SortedList(Of Integer, textDisplayData))

    End Sub
    ''' <summary>
    ''' Each call clones the image and passes every collection through CloneMe again, so one
    ''' snapshot can be applied to a display more than once. The fields mText and mHubTypes are
    ''' neither read nor written here or in FillMe.
    ''' </summary>
    Public Sub DumpMe(ByVal thisDisplay As visualDisplay)

        thisDisplay.myModelType = Me.mType
        If (Me.mBackImage IsNot Nothing) Then
            thisDisplay.BackgroundImage = CType(Me.mBackImage.Clone(), Image)
        Else
            thisDisplay.BackgroundImage = Nothing
        End If
        thisDisplay.BackColor = Me.mBackColor
        thisDisplay.drawingOrderItem = CType(frmMain.CloneMe(Me.mDrawingOrderItem), List(Of Integer))
        thisDisplay.drawingOrderType = CType(frmMain.CloneMe(Me.mDrawingOrderType), List(Of Integer))
        thisDisplay.myHubs = CType(frmMain.CloneMe(Me.mHubs), SortedList(Of Integer, BoxArrowHubData))
        thisDisplay.myConnectionInfo = CType(frmMain.CloneMe(Me.mConnectionInfo), SortedList(Of Integer, BoxArrowConnectInfo))
        thisDisplay.myAnchorPoints = CType(frmMain.CloneMe(Me.mAnchorPoints), SortedList(Of Integer, BoxArrowAnchorInfo))
        thisDisplay.DrawnGraphicsInfo = CType(frmMain.CloneMe(Me.mDrawnGraphicsInfo), SortedList(Of Integer, graphicsData))
        thisDisplay.UserText = CType(frmMain.CloneMe(Me.mUserText), SortedList(Of Integer, textDisplayData))


    End Sub
End Class
