' Holds the drawing style of one kind of box: its name, font, text, fill and border colours,
' border width and style, and shape code, each kept in a private field behind a plain read-write
' property. HubShape lists the shape codes, and Reptype names the built-in types' shapes by those
' same codes. Instances are serializable because ModelData.HubTypes keeps them in a saved model
' and in each undo state.
Imports System.Resources

''' <summary>
''' Because this type is in the program's own assembly, ModelBinder admits it when a model file is
''' read.
''' </summary>
<Serializable()> _
Public Class BoxArrowHubType
    Implements IDisposable

    Private mTypeName As String
    Private mBackColor As Color
    Private mFont As Font
    Private mTextColor As Color
    Private mBorderColor As Color
    Private mBorderWidth As Integer
    Private mBorderStyle As Integer
    Private mShape As Integer

    ' Shape codes, in the order of frmHubProperties' boxShape list.
    Public Enum HubShape
        ''' <summary>
        ''' The values run 0 to 7 in the list's order, so a list index casts straight to a shape
        ''' code.
        ''' </summary>
        Rectangle = 0
        RoundedRect = 1
        Circle = 2
        Trapezoid = 3
        Parallelogram = 4
        Diamond = 5
        Pentagon = 6
        Hexagon = 7
    End Enum

    ' Names of the built-in types' shapes, each the HubShape it is drawn as.
    Public Enum Reptype
        ''' <summary>
        ''' Each member takes its value from HubShape, so casting a Reptype gives the code it is
        ''' drawn with; Quadrilateral, for example, gives 3, which is Trapezoid.
        ''' </summary>
        Rectangle = HubShape.Rectangle
        Oval = HubShape.Circle
        Quadrilateral = HubShape.Trapezoid
        Hexagon = HubShape.Hexagon
        Parallelogram = HubShape.Parallelogram
        ''' <summary>
        ''' Oval and Ellipse both equal 2, so they draw alike and compare equal.
        ''' </summary>
        Ellipse = HubShape.Circle
    End Enum

    Property MyType() As String
        Get
            Return mTypeName
        End Get
        Set(ByVal value As String)
            mTypeName = value
        End Set
    End Property

    Property Font() As Font
        Get
            Return mFont
        End Get
        Set(ByVal value As Font)
            mFont = value
        End Set
    End Property

    ''' <summary>
    ''' The shape is kept as an Integer, so HubShape and Reptype values are stored as their numbers.
    ''' </summary>
    Property Shape() As Integer
        Get
            Return mShape
        End Get
        Set(ByVal value As Integer)
            mShape = value
        End Set
    End Property
    Property TextColor() As Color
        Get
            Return mTextColor
        End Get
        Set(ByVal value As Color)
            mTextColor = value
        End Set
    End Property

    Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Color)
            mBackColor = value
        End Set
    End Property
    Property BorderStyle() As Integer
        Get
            Return mBorderStyle
        End Get
        Set(ByVal value As Integer)
            mBorderStyle = value
        End Set
    End Property

    Property BorderWidth() As Integer
        Get
            Return mBorderWidth
        End Get
        Set(ByVal value As Integer)
            mBorderWidth = value
        End Set
    End Property
    Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As Color)
            mBorderColor = value
        End Set
    End Property


#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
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
