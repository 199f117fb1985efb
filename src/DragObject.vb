Imports System.Drawing.Drawing2D
Imports System.Drawing
''' <summary>
''' Holds a dragged item's bitmap, corner points and placement data, and turns them into the cursor
''' shown while dragging; it owns the bitmap and the cursor's icon handle and frees both in Dispose.
''' </summary>
Public Class DragObject
    Implements IDisposable
    Private m_image As Bitmap
    Private m_cursor As Cursor
    ' The icon handle m_cursor is made from: the Cursor does not own it, so Dispose destroys it.
    Private m_hIcon As IntPtr
    ''' <summary>
    ''' Bitmap.GetHicon returns a handle that no managed object frees, so Dispose passes m_hIcon
    ''' here.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.dll")> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function
    Private m_isEcosystem As Boolean

    ''' <summary>
    ''' CreateCursor reads indexes 0 to 3 for the bounding box and 0 to 2 as the upper-left,
    ''' upper-right and lower-left drawing corners, so at least four points are needed.
    ''' </summary>
    Private m_pointSet As Point()
    Public Property isEcosystem() As Boolean
        Get
            Return m_isEcosystem
        End Get
        Set(ByVal value As Boolean)
            m_isEcosystem = value
        End Set
    End Property
    Public Property PointSet() As Point()
        Get
            Return m_pointSet
        End Get
        Set(ByVal value As Point())
            m_pointSet = value
        End Set
    End Property
    Private m_scale As Double
    Public Property Scale() As Double
        Get
            Return m_scale
        End Get
        Set(ByVal value As Double)
            m_scale = value
        End Set
    End Property
    Private m_orientation As Integer
    Public Property Orientation() As Integer
        Get
            Return m_orientation
        End Get
        Set(ByVal value As Integer)
            m_orientation = value
        End Set
    End Property
    Private m_text As String
    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
        End Set
    End Property
    Private m_hubID As Integer
    Public Property HubID() As Integer
        Get
            Return m_hubID
        End Get
        Set(ByVal value As Integer)
            m_hubID = value
        End Set
    End Property
    ''' <summary>
    ''' The image, points and ecosystem flag must be stored before CreateCursor, which reads all
    ''' three; it does not read hubID, scale or orientation.
    ''' </summary>
    Public Sub New(ByVal image As Bitmap, ByVal points As Point(), ByVal scale As Double, ByVal orient As Integer, ByVal isEco As Boolean, ByVal hubID As Integer)
        m_image = image
        m_pointSet = points
        m_scale = scale
        m_orientation = orient
        m_isEcosystem = isEco
        CreateCursor()
        m_hubID = hubID
    End Sub

    ' IDisposable
    Private disposedValue As Boolean = False
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' The bitmap given to the constructor is disposed here, so callers should not
                ' reuse it afterwards.
                If m_image IsNot Nothing Then
                    m_image.Dispose()
                End If
                If m_cursor IsNot Nothing Then
                    m_cursor.Dispose()
                    ' The icon is destroyed only after the cursor built on it is gone.
                    DestroyIcon(m_hIcon)
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#Region "Events"

    Public Event GiveFeedback(ByVal e As GiveFeedbackEventArgs)
    Public Sub RaiseGiveFeedback(ByVal sender As Object, ByVal e As GiveFeedbackEventArgs)
        RaiseEvent GiveFeedback(e)
    End Sub

#End Region


    Public Property Image() As Bitmap
        Get
            Return m_image
        End Get
        Set(ByVal value As Bitmap)
            ' Setting a new image does not rebuild the cursor, so ImageCursor still shows the
            ' constructor's image.
            m_image = value
        End Set
    End Property
    Public ReadOnly Property ImageCursor() As Cursor
        Get
            Return m_cursor
        End Get
    End Property
    Private Sub CreateCursor()
        If m_cursor IsNot Nothing Then
            m_cursor.Dispose()
        End If
        Dim width, height, newWidth, newHeight As Integer
        Dim minX As Double = m_pointSet(0).X
        Dim minY As Double = m_pointSet(0).Y
        Dim maxX As Double = m_pointSet(0).X
        Dim maxY As Double = m_pointSet(0).Y
        For ix As Integer = 1 To 3
            If m_pointSet(ix).X > maxX Then maxX = m_pointSet(ix).X
            If m_pointSet(ix).X < minX Then minX = m_pointSet(ix).X
            If m_pointSet(ix).Y > maxY Then maxY = m_pointSet(ix).Y
            If m_pointSet(ix).Y < minY Then minY = m_pointSet(ix).Y
        Next ix

        Dim pointCopy(2) As Point
        pointCopy(0) = m_pointSet(0)
        pointCopy(1) = m_pointSet(1)
        pointCopy(2) = m_pointSet(2)

        ' Shifting by the minimums moves the box's corner to the bitmap origin:
        ' (100,40),(300,40),(100,140) with minX 100 and minY 40 become (0,0),(200,0),(0,100).
        For ix As Integer = 0 To 2
            pointCopy(ix).X = m_pointSet(ix).X - minX
            pointCopy(ix).Y = m_pointSet(ix).Y - minY
        Next ix
        width = maxX - minX
        height = maxY - minY
        ' Ecosystem items get a fixed 50 pixel width and a height that keeps the aspect ratio, so
        ' a 200 by 100 box gives factor 0.25 and a 50 by 25 cursor; others keep the full box size.
        If m_isEcosystem Then
            newWidth = 50
            Dim scaleFactor As Single = newWidth / width
            newHeight = height * scaleFactor
        Else
            newWidth = width
            newHeight = height
        End If

        Dim newImg As New Bitmap(newWidth, newHeight)
        Dim g As Graphics = Graphics.FromImage(newImg)
        If m_isEcosystem Then
            ' Ecosystem images are stretched over the whole bitmap; others are mapped onto the
            ' parallelogram of the three shifted points.
            g.DrawImage(m_image, 0, 0, newImg.Width, newImg.Height)
        Else
            g.DrawImage(m_image, pointCopy)
        End If

        ' The cursor uses an icon copy, so the bitmap and graphics can be disposed at once while
        ' the handle lives until Dispose.
        m_hIcon = newImg.GetHicon()
        m_cursor = New Cursor(m_hIcon)
        g.Dispose()
        newImg.Dispose()

    End Sub
End Class
