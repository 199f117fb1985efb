' Lists the main form's recently added icons as drag sources in a flow panel, each with a tooltip
' showing its text. Closing only hides the window and unchecks the toolbar button that toggles it.
Imports System.Windows.Forms

Public Class frmRecentIcons

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'populate "Recently Added Icons" using global "recentIcons" list of ChildDragSources
        iconToolTip.ShowAlways = True
        refreshIcons()
    End Sub

    Public Sub refreshIcons()
        ' Cleared first so that calling this again after the list changes does not show icons
        ' twice.
        iconFlow.Controls.Clear()
        For f = 0 To frmMain.recentIcons.Count - 1
            Dim newIcon As New ChildDragSource
            ' The panel receives the very controls held in frmMain.recentIcons, not copies, and
            ' each is renamed by its position in the list.
            newIcon = frmMain.recentIcons.Item(f)
            newIcon.Name = "iconDragSource" & CStr(f)
            iconToolTip.SetToolTip(newIcon, newIcon.Text)
            iconFlow.Controls.Add(newIcon)
        Next
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        frmMain.recentIconButton.Checked = False
        Me.Hide()
        ' Cancelling while the main form is visible keeps this window alive for the next toggle.
        If frmMain.Visible Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmRecentIcons_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Control Or Keys.N
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.S
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.O
                frmMain.OpenToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.Z
                frmMain.UndoToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.Y
                frmMain.RedoToolStripMenuItem.PerformClick()
        End Select
    End Sub
End Class
