' Holds the drawing settings and the two endpoints of one connection between hubs, and registers
' that connection with the active display as soon as it is built. The constructor copies default
' color, width, style and end kinds from frmMain, records both hub IDs, takes a fresh ID, and adds
' itself to the display's connection table. It then links each hub to the other and to this
' connection, calls updateConnection, and appends the connection to the drawing order. Hubs and
' ConnectionID cannot be reassigned, while Ends and AnchorPoints can be replaced as whole lists.
Imports System.Drawing
Imports System.Runtime.InteropServices
<Serializable()> Public Class BoxArrowConnectInfo
    Implements IDisposable

    Private mColor As Color
    Private mStyle As Integer
    Private mWidth As Integer
    ''' <summary>
    ''' Starts with two entries, bacDefThis then bacDefThat, matching the order of the two hubs.
    ''' </summary>
    Private mEnds As List(Of Integer)
    ''' <summary>
    ''' Index 0 is thisHub and index 1 is thatHub, as passed to New.
    ''' </summary>
    Private myHubs As List(Of Integer)
    Private myID As Integer
    Private mAnchors As List(Of Integer)

    Public Property Color() As Color
        Set(ByVal Value As Color)
            mColor = Value
        End Set
        Get
            Return mColor
        End Get
    End Property

    Public Property Style() As Integer
        Set(ByVal Value As Integer)
            mStyle = Value
        End Set
        Get
            Return mStyle
        End Get
    End Property

    Public Property Width() As Integer
        Set(ByVal Value As Integer)
            mWidth = Value
        End Set
        Get
            Return mWidth
        End Get
    End Property

    Public ReadOnly Property ConnectionID() As Integer
        Get
            Return myID
        End Get
    End Property

    Public ReadOnly Property Hubs() As List(Of Integer)
        Get
            Return myHubs
        End Get
    End Property

    Public Property Ends() As List(Of Integer)
        Set(ByVal Value As List(Of Integer))
            mEnds = Value
        End Set
        Get
            Return mEnds
        End Get
    End Property

    Public Property AnchorPoints() As List(Of Integer)
        Set(ByVal Value As List(Of Integer))
            mAnchors = Value
        End Set
        Get
            Return mAnchors
        End Get
    End Property

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Both hub IDs must be present in activeDisplay.myHubs. If thisHub equals thatHub, that one
    ''' hub gets itself in ConnectedHubs and this connection's ID in Connections twice.
    ''' </summary>
    Public Sub New(ByVal thisHub As Integer, ByVal thatHub As Integer)
        mColor = frmMain.bacDefColor
        mWidth = frmMain.bacDefWidth
        mStyle = frmMain.bacDefStyle
        mEnds = New List(Of Integer)
        myHubs = New List(Of Integer)
        mAnchors = New List(Of Integer)
        mEnds.Add(frmMain.bacDefThis)
        mEnds.Add(frmMain.bacDefThat)
        myHubs.Add(thisHub)
        myHubs.Add(thatHub)
        myID = CInt(frmMain.PullNewID())
        ' The connection is registered under its ID before updateConnection is called with that
        ' ID.
        frmMain.activeDisplay.myConnectionInfo.Add(myID, Me)
        frmMain.activeDisplay.myHubs(thisHub).ConnectedHubs.Add(thatHub)
        frmMain.activeDisplay.myHubs(thisHub).Connections.Add(myID)
        frmMain.activeDisplay.myHubs(thatHub).ConnectedHubs.Add(thisHub)
        frmMain.activeDisplay.myHubs(thatHub).Connections.Add(myID)
        frmMain.activeDisplay.updateConnection(myID)
        ' drawingOrderType and drawingOrderItem are filled in step, so the same index gives the
        ' kind and ID of each drawn item.
        frmMain.activeDisplay.drawingOrderType.Add(CONNECTION_TYPE)
        frmMain.activeDisplay.drawingOrderItem.Add(myID)

    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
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
