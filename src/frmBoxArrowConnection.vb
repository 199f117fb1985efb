' Edits the look of the connection selected on the main form's active display: its colour, dash
' style, width and the cap at each end. The constructor loads the stored values into the controls,
' and every control change refreshes PreviewBox. Its Paint handler draws a sample line with those
' settings and also writes them back to the connection, so there is no separate save step. Ctrl+N,
' Ctrl+S and Ctrl+O are forwarded to the main form's menu items.
Imports System.Drawing.Drawing2D
Public Class frmBoxArrowConnection

    ''' <summary>
    ''' mySource is never read; the connection edited is always the one
    ''' frmMain.activeDisplay.selectedItem names when the form is built.
    ''' </summary>
    Public Sub New(ByVal mySource As Object)

        ' This call is required by the Windows Form Designer. 
        InitializeComponent()

        'Fill data
        FillConnectInfo()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' This handler is attached to the form and to each listed control, so the shortcuts work
    ''' whichever of them has focus. It passes them on by clicking the main form's menu items.
    ''' </summary>
    Private Sub frmBoxArrowConnection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, widthBox.KeyDown, thisEndBox.KeyDown, thatEndBox.KeyDown, styleBox.KeyDown, myCancelButton.KeyDown
        Select Case e.KeyData
            Case Keys.Control Or Keys.N
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.S
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.O
                frmMain.OpenToolStripMenuItem.PerformClick()
        End Select
    End Sub

    Private Sub myCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myCancelButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour. Cancel disposes it and leaves colorBox unchanged,
    ''' and the preview is redrawn only when a colour was picked.
    ''' </summary>
    Private Sub colorBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles colorBox.Click
        Dim mycolor As New ColorDialog
        mycolor.Color = Me.colorBox.BackColor
        If mycolor.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            mycolor.Dispose()
            Exit Sub
        End If
        Me.colorBox.BackColor = mycolor.Color
        mycolor.Dispose()
        PreviewBox.Refresh()
    End Sub

    ''' <summary>
    ''' Each change handler only repaints the preview, and that paint is what stores the new value
    ''' on the connection.
    ''' </summary>
    Private Sub styleBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles styleBox.SelectedIndexChanged
        PreviewBox.Refresh()
    End Sub

    Private Sub widthBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles widthBox.ValueChanged
        PreviewBox.Refresh()
    End Sub

    Private Sub thisEndBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thisEndBox.SelectedIndexChanged
        PreviewBox.Refresh()
    End Sub

    Private Sub thatEndBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles thatEndBox.SelectedIndexChanged
        PreviewBox.Refresh()
    End Sub

    ''' <summary>
    ''' Paint both draws the sample and saves every control's value into the selected connection, so
    ''' any repaint of PreviewBox commits the current settings.
    ''' </summary>
    Private Sub PreviewBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PreviewBox.Paint
        Dim start As New Point(10, 15)
        Dim [end] As New Point(150, 15)
        Dim selected As Integer
        'Make new pen based on data fields
        Using myPen As New Pen(Me.colorBox.BackColor)
            myPen.Width = Me.widthBox.Value
            'Set line style
            Select Case Me.styleBox.SelectedIndex
                ' Indices 0 to 4 map to dash styles; any other index, such as -1 with nothing
                ' selected, leaves the pen's default solid style.
                Case 0
                    myPen.DashStyle = Drawing2D.DashStyle.Solid
                Case 1
                    myPen.DashStyle = Drawing2D.DashStyle.Dash
                Case 2
                    myPen.DashStyle = Drawing2D.DashStyle.Dot
                Case 3
                    myPen.DashStyle = Drawing2D.DashStyle.DashDot
                Case 4
                    myPen.DashStyle = Drawing2D.DashStyle.DashDotDot
            End Select
            ' Set Caps for start
            Select Case Me.thisEndBox.SelectedIndex
                ' Cap index 0 is round, 1 is an open arrow and 2 is a filled arrow, each 5 by 5.
                ' Other indices keep the pen's default cap.
                Case 0
                    myPen.StartCap = Drawing2D.LineCap.Round
                Case 1
                    Dim customArrow As New AdjustableArrowCap(5, 5, False)
                    myPen.CustomStartCap = customArrow
                    customArrow.Dispose()
                Case 2
                    Dim customArrow As New AdjustableArrowCap(5, 5, True)
                    myPen.CustomStartCap = customArrow
                    customArrow.Dispose()
            End Select
            ' Set Caps for end
            Select Case Me.thatEndBox.SelectedIndex
                Case 0
                    myPen.EndCap = Drawing2D.LineCap.Round
                Case 1
                    Dim customArrow As New AdjustableArrowCap(5, 5, False)
                    myPen.CustomEndCap = customArrow
                    customArrow.Dispose()
                Case 2
                    Dim customArrow As New AdjustableArrowCap(5, 5, True)
                    myPen.CustomEndCap = customArrow
                    customArrow.Dispose()
            End Select
            'Draw sample line
            e.Graphics.DrawLine(myPen, start.X, start.Y, [end].X, [end].Y)
        End Using
        'Save changes
        selected = frmMain.activeDisplay.selectedItem
        ' The same indices the preview used are stored, so Style and Ends keep the combo-box
        ' positions rather than GDI+ enum values.
        frmMain.activeDisplay.myConnectionInfo(selected).Color = Me.colorBox.BackColor
        frmMain.activeDisplay.myConnectionInfo(selected).Style = Me.styleBox.SelectedIndex
        frmMain.activeDisplay.myConnectionInfo(selected).Width = Me.widthBox.Value
        ' Ends order matters: element 0 is the start cap from thisEndBox and element 1 the end cap
        ' from thatEndBox, matching how FillConnectInfo reads them.
        Dim ends As New List(Of Integer)
        ends.Add(Me.thisEndBox.SelectedIndex)
        ends.Add(Me.thatEndBox.SelectedIndex)
        frmMain.activeDisplay.myConnectionInfo(selected).Ends = ends
        ' Only the connection's path bounds are repainted, rounded up by Rectangle.Ceiling and
        ' passed through frmMain.EvenBiggerRectangle.
        frmMain.activeDisplay.Invalidate(frmMain.EvenBiggerRectangle(Rectangle.Ceiling(frmMain.activeDisplay.myConnections(selected).GetBounds)))
    End Sub

    'Section to read the current connection information
    Private Sub FillConnectInfo()
        ' Ends must hold at least two entries, or reading Ends(1) throws.
        Dim connectInfo As BoxArrowConnectInfo = frmMain.activeDisplay.myConnectionInfo(frmMain.activeDisplay.selectedItem)
        Me.colorBox.BackColor = connectInfo.Color
        Me.styleBox.SelectedIndex = connectInfo.Style
        Me.widthBox.Value = connectInfo.Width
        Me.thisEndBox.SelectedIndex = connectInfo.Ends(0)
        Me.thatEndBox.SelectedIndex = connectInfo.Ends(1)
        Me.PreviewBox.Refresh()
    End Sub
End Class
