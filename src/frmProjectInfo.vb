' Keeps the project's name, location, stakeholders and model developers in public fields and edits
' them through a form that is hidden rather than destroyed while the main form is shown. Each time
' the form becomes visible, the fields are copied into the text boxes and the form is marked
' unchanged. Any typing while visible sets needsUpdating and enables OK. OK or a "Yes" on close
' copies the boxes back into the fields and tells frmMain there are unsaved changes. FillFields
' lets the main form push new field values into the boxes without marking the form as edited.
Imports System.Windows.Forms

Public Class frmProjectInfo

    Public projectName As String
    Public projectLocation As String
    Public projectStakeholders As String
    Public projectModelDevelopers As String
    ''' <summary>
    ''' Set by the TextChanged handlers only while the form is visible, and cleared whenever the
    ''' fields and boxes are brought back into step.
    ''' </summary>
    Public needsUpdating As Boolean

    Private Sub frmProjectInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        needsUpdating = False

    End Sub

    Private Sub frmProjectInfo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' Reloads the boxes from the fields on every show, so edits dropped with "No" do not
        ' reappear; the reset after the loads undoes the flag their TextChanged events set.
        If Visible = True Then
            ' Mono's ShowDialog disables every open form, this one too when it was shown before.
            Me.Enabled = True
            projectNameText.Text = projectName
            locationText.Text = projectLocation
            stakeholdersText.Text = projectStakeholders
            developText.Text = projectModelDevelopers
            frmMain.ProjectInformationToolStripMenuItem.Checked = True
            needsUpdating = False
            okButton.Enabled = False

        ElseIf Visible = False Then
            frmMain.ProjectInformationToolStripMenuItem.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Hooked to the form and to every box and button, so the main menu shortcuts work whichever
    ''' control has focus.
    ''' </summary>
    Private Sub frmProjectInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, locationText.KeyDown, developText.KeyDown, stakeholdersText.KeyDown, projectNameText.KeyDown, okButton.KeyDown, closeButton.KeyDown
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

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' Cancelling while the main form is up keeps this instance alive for reuse; the Hide calls
        ' below then do the visible work.
        If frmMain.Visible Then
            e.Cancel = True
        End If

        If needsUpdating Then
            Select Case MessageBox.Show("Save changes?", "Project Information", MessageBoxButtons.YesNoCancel)
                Case Windows.Forms.DialogResult.Yes
                    projectName = projectNameText.Text
                    projectLocation = locationText.Text
                    projectStakeholders = stakeholdersText.Text
                    projectModelDevelopers = developText.Text
                    needsUpdating = False
                    frmMain.signalUnsaved(True, Me, 0)
                    Me.Hide()
                Case Windows.Forms.DialogResult.No
                    needsUpdating = False
                    Me.Hide()
                ' The form stays open, so the user can keep editing.
                Case Windows.Forms.DialogResult.Cancel, Windows.Forms.DialogResult.Abort, Windows.Forms.DialogResult.Retry, Windows.Forms.DialogResult.Ignore 'do nothing
            End Select
        Else
            Me.Hide()
        End If
    End Sub
    Private Sub okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click
        ' Fields are copied back and frmMain is signalled only when something was edited, so
        ' opening and pressing OK does not mark the project unsaved.
        If needsUpdating Then
            projectName = projectNameText.Text
            projectLocation = locationText.Text
            projectStakeholders = stakeholdersText.Text
            projectModelDevelopers = developText.Text
            needsUpdating = False
            frmMain.signalUnsaved(True, Me, 0)
        End If
        Me.Hide()
    End Sub

    Private Sub projectNameText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles projectNameText.TextChanged
        ' Loads done while the form is hidden, as in FillFields, must not count as user edits.
        If Me.Visible Then
            needsUpdating = True
            okButton.Enabled = True
        End If
    End Sub
    Private Sub locationText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locationText.TextChanged
        If Me.Visible Then
            needsUpdating = True
            okButton.Enabled = True
        End If
    End Sub
    Private Sub stakeholdersText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stakeholdersText.TextChanged
        If Me.Visible Then
            needsUpdating = True
            okButton.Enabled = True
        End If
    End Sub
    Private Sub developText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles developText.TextChanged
        If Me.Visible Then
            needsUpdating = True
            okButton.Enabled = True
        End If
    End Sub

    Private Sub closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reports whether all four fields hold text. A field that compares equal to or lower than a
    ''' single space counts as missing. For example, "A" sorts after " ", so StrComp returns 1 and
    ''' the field passes, while " " returns 0 and fails.
    ''' </summary>
    Public Function CheckModelInfo()
        Dim complete As Boolean
        complete = True
        If StrComp(projectName, " ") < 1 Then
            complete = False
        End If
        If StrComp(projectLocation, " ") < 1 Then
            complete = False
        End If
        If StrComp(projectStakeholders, " ") < 1 Then
            complete = False
        End If
        If StrComp(projectModelDevelopers, " ") < 1 Then
            complete = False
        End If
        Return complete
    End Function

    Public Sub FillFields()
        Dim viz As Boolean
        viz = Me.Visible
        ' Hiding first makes the TextChanged handlers skip these loads. Restoring visibility to
        ' true also fires VisibleChanged, which reloads the boxes and resets the flag again.
        Me.Hide()
        projectNameText.Text = projectName
        locationText.Text = projectLocation
        stakeholdersText.Text = projectStakeholders
        developText.Text = projectModelDevelopers
        Me.Visible = viz
    End Sub
End Class
