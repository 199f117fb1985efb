''' <summary>
''' A picture box that, when clicked, puts a clone of its background image on shapeTextureC and
''' closes its form.
''' </summary>
Public Class textureDisplay
    Inherits PictureBox

    Public Sub New()
        MyBase.New()
    End Sub
    Private Sub textureDisplay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        frmMain.graphicsForm.shapeTextureC.BackgroundImage = CType(Me.BackgroundImage.Clone(), Image)
        Me.FindForm.Close()

    End Sub


End Class
