Imports System.Drawing

''' <summary>
''' Serializable, so every field is written out with the model. Point and Rectangle are value types,
''' so Location and Bounds return copies and must be set whole.
''' </summary>
<Serializable()> Public Class BoxArrowAnchorInfo
    Implements IDisposable

    Private mPoint As Point
    Private mRect As Rectangle
    Private mConnectionID As Integer
    Private mIsHub As Boolean 'either a hub anchor or an elbow anchor
    Private mAnchorID As Integer

    Public Property Location() As Point
        Set(ByVal Value As Point)
            mPoint = Value
        End Set
        Get
            Return mPoint
        End Get
    End Property

    Public Property Bounds() As Rectangle
        Set(ByVal Value As Rectangle)
            mRect = Value
        End Set
        Get
            Return mRect
        End Get
    End Property

    Public Property ConnectionID() As Integer
        Set(ByVal Value As Integer)
            mConnectionID = Value
        End Set
        Get
            Return mConnectionID
        End Get
    End Property

    ''' <summary>
    ''' There is no setter: New assigns mIsHub and mAnchorID.
    ''' </summary>
    Public ReadOnly Property isHub() As Boolean
        Get
            Return mIsHub
        End Get
    End Property

    Public ReadOnly Property MyID() As Integer
        Get
            Return mAnchorID
        End Get
    End Property

    ''' <summary>
    ''' isHub True marks an anchor that ends a connection at a hub; False an elbow point along it.
    ''' Each anchor takes a fresh ID from frmMain.PullNewID.
    ''' </summary>
    Public Sub New(ByVal isHub As Boolean)
        mIsHub = isHub
        mAnchorID = frmMain.PullNewID
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' No resources are held, so disposing only sets the flag, and repeat calls do nothing
        ' more.
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
