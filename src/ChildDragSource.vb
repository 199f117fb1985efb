''' <summary>
''' A 50x50 white toolbar control whose background image can be dragged onto a display. A left mouse
''' press clears the toolbar and clones the image into a DragObject with its four corner points,
''' scale 1, angle 0, the ecosystem flag and a new ID from frmMain. It then runs a copy drag while
''' forwarding GiveFeedback to that object.
''' </summary>
Public Class ChildDragSource
    Inherits Windows.Forms.Control

    Private m_isEcosystem As Boolean

    Property isEcosystem() As Boolean
        Get
            Return m_isEcosystem
        End Get
        Set(ByVal value As Boolean)
            m_isEcosystem = value
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            frmMain.ClearToolBar()
            Dim bgImage As Image = BackgroundImage
            ' With no image the method returns before MyBase.OnMouseDown, so the base handler is
            ' skipped.
            If bgImage Is Nothing Then Exit Sub
            Dim points() As Point = {New Point(0, 0), _
                    New Point(bgImage.Width, 0), _
                    New Point(0, bgImage.Height), _
                    New Point(bgImage.Width, bgImage.Height)}

            ' The clone gives the drag its own bitmap, so disposing d on drop does not touch this
            ' control's BackgroundImage.
            Dim d As New DragObject(CType(bgImage.Clone, Bitmap), points, 1.0, 0, Me.isEcosystem, frmMain.PullNewID)
            d.Text = Me.Text
            AddHandler Me.GiveFeedback, AddressOf d.RaiseGiveFeedback
            ' The display's OnDragDrop disposes d: under Mono DoDragDrop returns before the drop
            ' is handled.
            Me.DoDragDrop(d, Windows.Forms.DragDropEffects.Copy)
            ' Removing the handler after the drag keeps repeated presses from stacking handlers on
            ' GiveFeedback.
            RemoveHandler Me.GiveFeedback, AddressOf d.RaiseGiveFeedback

        End If
        MyBase.OnMouseDown(e)
    End Sub

    Sub New()

        Me.Cursor = Cursors.Hand
        Me.BackColor = Color.White
        Me.BackgroundImageLayout = ImageLayout.Zoom
        Me.Visible = True
        Dim sz As New Size
        sz.Width = 50
        sz.Height = 50
        Me.Size = sz
        isEcosystem = False

    End Sub


End Class
