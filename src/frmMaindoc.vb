''' <summary>
''' The model documentation window. The main window fills and reads rtbDoc, and closing this
''' window only hides it while the main window is open.
''' </summary>
Public Class frmMaindoc

    ''' <summary>
    ''' Set by the main window while it fills rtbDoc, so that filling it does not mark the model
    ''' unsaved.
    ''' </summary>
    Public isLoading As Boolean

    ''' <summary>
    ''' True when the documentation holds text other than blanks.
    ''' </summary>
    Public ReadOnly Property haveIText() As Boolean
        Get
            Return Me.rtbDoc.Text.Trim.Length > 0
        End Get
    End Property

    Private Sub rtbDoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtbDoc.TextChanged
        ' Only the user's edits mark the model unsaved.
        If Not isLoading Then
            frmMain.signalUnsaved(True, Me, 0)
        End If
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' While the main window is open, closing only hides this form, so it can be shown again.
        If e.CloseReason = CloseReason.UserClosing And frmMain.Visible = True Then
            e.Cancel = True
            Me.Hide()
        End If
        MyBase.OnFormClosing(e)
    End Sub

End Class
