' Holds one text item drawn on the active display: its string, font, colour, location, rotation
' angle and ID. Setting Location, RotationAngle, Font or Text stores the value and then calls
' frmMain.activeDisplay.UpdateTextPath with TextID so the display rebuilds that item; TextColor
' and TextID are plain fields and trigger no update. The object owns its font and disposes it.
Imports System.Drawing.Drawing2D
Imports System.Math


<Serializable()> Public Class textDisplayData
    Implements IDisposable

    'These are the fields and properties
    Private mText As String
    Private mFont As Font

    Public TextColor As Color
    Public TextID As Integer

    Private mLocation As Point
    Private mRotationAngle As Integer
    Private disposedValue As Boolean = False        ' To detect redundant calls


    Public Property Location() As Point
        Set(ByVal value As Point)
            mLocation = value
            frmMain.activeDisplay.UpdateTextPath(TextID)
        End Set
        Get
            Return mLocation
        End Get
    End Property

    'This is the text rotation angle in integer
    Public Property RotationAngle() As Integer
        Set(ByVal value As Integer)
            mRotationAngle = value
            ' Shifts by at most one turn: 370 becomes 10 and -30 becomes 330, while 360 itself is
            ' kept.
            If mRotationAngle > 360 Then mRotationAngle = mRotationAngle - 360
            If mRotationAngle < 0 Then mRotationAngle = mRotationAngle + 360
            frmMain.activeDisplay.UpdateTextPath(TextID)
        End Set
        Get
            Return mRotationAngle
        End Get
    End Property

    Public Property Font() As Font
        Set(ByVal value As Font)
            mFont = value
            frmMain.activeDisplay.UpdateTextPath(TextID)
        End Set
        Get
            Return mFont
        End Get
    End Property
    Public Property Text() As String
        Set(ByVal value As String)
            mText = value
            frmMain.activeDisplay.UpdateTextPath(TextID)
        End Set
        Get
            Return mText
        End Get
    End Property
    Public Sub New()

        ' This setter already calls UpdateTextPath, so activeDisplay must exist here, and this
        ' first call runs while TextID still holds 0.
        Font = New System.Drawing.Font("Tahoma", 12.0!, FontStyle.Regular)
        Me.TextID = frmMain.PullNewID
        Me.TextColor = Color.Black
        Me.RotationAngle = 0
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' The assigned Font is disposed with this object, so it must not be shared with
            ' anything still drawing with it.
            If disposing And mFont IsNot Nothing Then mFont.Dispose()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
