''' <summary>
''' A 50-by-50 white control with a hand cursor that offers its background image for dragging. A
''' left click clears the main toolbar and starts a copy drag carrying a new DragObject built from a
''' clone of that image, its full-size corners, this control's isEcosystem flag and a fresh ID from
''' frmMain. Any other button restores an open form with the same title, or else opens a
''' frmIconDisplay for this control's parentID and isEcosystem.
''' </summary>
Public Class ParentDragSource
    Inherits System.Windows.Forms.Control

    Private m_isEcosystem As Boolean
    Private m_parentID As Integer
    Public Property isEcosystem() As Boolean
        Get
            Return m_isEcosystem
        End Get
        Set(ByVal value As Boolean)
            m_isEcosystem = value
        End Set
    End Property

    Public Property parentID() As Integer
        Get
            Return m_parentID
        End Get
        Set(ByVal value As Integer)
            m_parentID = value
        End Set
    End Property

    Public Sub New()
        Me.Cursor = Cursors.Hand
        Me.BackColor = Color.White
        Me.BackgroundImageLayout = ImageLayout.Zoom
        Me.Visible = True
        Dim z As New System.Drawing.Size
        z.Width = 50
        z.Height = 50
        Me.Size = z
        Me.isEcosystem = False
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            frmMain.ClearToolBar()

            If Me.BackgroundImage Is Nothing Then
                ' Returning here also skips MyBase.OnMouseDown, so a left click on a control
                ' without an image raises no MouseDown event.
                Return
            End If

            Dim newCorners(3) As Point
            newCorners(0) = New Point(0, 0)
            newCorners(1) = New Point(Me.BackgroundImage.Width, 0)
            newCorners(2) = New Point(0, Me.BackgroundImage.Height)
            newCorners(3) = New Point(Me.BackgroundImage.Width, Me.BackgroundImage.Height)

            Dim newData As New DragObject(Me.BackgroundImage.Clone(), newCorners, 1.0, 0, Me.isEcosystem, frmMain.PullNewID())
            ' Drops the last six characters of the control's text; a text shorter than six
            ' characters makes Substring throw.
            newData.Text = Me.Text.Substring(0, Me.Text.Length - 6)

            'add the event handler and initiate dragdrop
            AddHandler Me.GiveFeedback, AddressOf newData.RaiseGiveFeedback
            ' The display's OnDragDrop disposes newData: under Mono DoDragDrop returns before the
            ' drop is handled.
            DoDragDrop(newData, DragDropEffects.Copy)
            ' Detaching after the drag keeps handlers from piling up on GiveFeedback across
            ' repeated drags.
            RemoveHandler Me.GiveFeedback, AddressOf newData.RaiseGiveFeedback

        Else 'the button clicked is not left

            Dim doIt As Boolean = True
            ' Matching is by title alone, so any open form whose Text equals this control's text
            ' is restored instead of a new window being opened.
            For Each f As Form In My.Application.OpenForms
                If f.Text = Me.Text Then
                    doIt = False
                    f.BringToFront()
                    f.WindowState = FormWindowState.Normal
                End If
            Next

            If doIt = True Then
                Dim iconWindow As New frmIconDisplay(Me.m_parentID, Me.isEcosystem)
                iconWindow.Text = Me.Text
                iconWindow.isEcosystem = Me.isEcosystem
                iconWindow.parentID = Me.parentID
                iconWindow.Show()
            End If

        End If 'the button clicked is not left ^^

        MyBase.OnMouseDown(e)

    End Sub

End Class
