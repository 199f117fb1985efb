''' <summary>
''' The record behind each drawn shape or line in visualDisplay.DrawnGraphicsInfo. Points and
''' Types hold the path, so the shape survives the clipboard and a saved model.
''' </summary>
<Serializable()> Public Class graphicsData
    Implements IDisposable

    Public GraphicID As Integer
    Public EdgeColor As Color
    Public EdgeStyle As Integer
    Public EdgeWidth As Integer
    Public FillColor As Color
    Public FillStyle As Integer
    Public FillImage As Image
    Public IsShape As Boolean
    Public StartCap As Integer
    Public EndCap As Integer
    Public Points As PointF()
    Public Types As Byte()

    Private disposedValue As Boolean = False        ' To detect redundant calls

    Public Sub New()
        Me.GraphicID = frmMain.PullNewID
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me.FillImage IsNot Nothing Then
                    Me.FillImage.Dispose()
                End If
            End If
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
