''' <summary>
''' A dialog with nine position buttons plus OK and Cancel. Each position button records the
''' matching ContentAlignment in alignResult and leaves the dialog open. OK and Cancel set
''' DialogResult and close it, so the caller reads alignResult after ShowDialog returns and must
''' check DialogResult to tell a confirmed choice from a cancelled one.
''' </summary>
Public Class dialogAlign
    ''' <summary>
    ''' If OK is pressed before any position, this keeps the enum default of zero, which matches
    ''' none of the nine buttons; the field is never reset between showings.
    ''' </summary>
    Public alignResult As ContentAlignment
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel does not undo alignResult, so a position clicked before cancelling is still in
        ' the field.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub topLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles topLeft.Click
        ' Clicks only overwrite the field, so after several clicks the last one wins.
        Me.alignResult = ContentAlignment.TopLeft
    End Sub

    Private Sub topCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles topCenter.Click
        Me.alignResult = ContentAlignment.TopCenter
    End Sub

    Private Sub topRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles topRight.Click
        Me.alignResult = ContentAlignment.TopRight
    End Sub

    Private Sub middleLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles middleLeft.Click
        Me.alignResult = ContentAlignment.MiddleLeft
    End Sub

    Private Sub middleCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles middleCenter.Click
        Me.alignResult = ContentAlignment.MiddleCenter
    End Sub

    Private Sub middleRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles middleRight.Click
        Me.alignResult = ContentAlignment.MiddleRight
    End Sub

    Private Sub bottomLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bottomLeft.Click
        Me.alignResult = ContentAlignment.BottomLeft
    End Sub

    Private Sub bottomCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bottomCenter.Click
        Me.alignResult = ContentAlignment.BottomCenter
    End Sub

    Private Sub bottomRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bottomRight.Click
        Me.alignResult = ContentAlignment.BottomRight
    End Sub


End Class
