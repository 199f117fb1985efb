''' <summary>
''' Presents a seven-step model-building checklist as tabs, each holding a CheckedListBox whose
''' items are mirrored into the wizardChecks grid at row step-minus-one and column item index. Check
''' and uncheck events copy box states into that grid, and the grid's ChecksChanged event is
''' forwarded to frmMain.signalUnsaved. Button5_Click and verifyChecklist both count a step as
''' complete only when its ten cells sum to 10; the first reports the missing steps and jumps to the
''' first of them, the second returns a Boolean. Closing only hides the form while frmMain is
''' visible, so the grid and the selected tab survive between openings.
''' </summary>
Public Class frmWizardChecklist

    'private inst vars (comparable to attrs in Java in that they are private)
    Private missingmessage As String = " "
    ''' <summary>
    ''' One label per step, index 0 to 6; the single-space placeholders are overwritten every time
    ''' Button5_Click runs.
    ''' </summary>
    Private allmessage As String() = {" ", " ", " ", " ", " ", " ", " "}

    ''' <summary>
    ''' Declared WithEvents so ChecksChanged below can handle the grid's ChecksChanged event through
    ''' its Handles clause.
    ''' </summary>
    Public WithEvents wizardChecks As wizardChecklist

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Assigned after InitializeComponent and before the form can be shown, so the checklist
        ' handlers always find a grid to write into.
        wizardChecks = New wizardChecklist()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub checklistwizard_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window is hidden whether or not the close goes ahead.
        Me.Hide()
        ' While the main form is visible the close is cancelled, so this instance and its
        ' wizardChecks stay alive; once frmMain is hidden, the close proceeds normally.
        If frmMain.Visible Then e.Cancel = True 'if we aren't closing everything, just hide the window.
    End Sub

    ''' <summary>
    ''' Wired to the form and to every button, tab control and list so the shortcuts work whichever
    ''' control has focus; each one is passed to frmMain's menu items rather than handled here.
    ''' </summary>
    Private Sub frmWizardChecklist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, TabControl1.KeyDown, Button1.KeyDown, Button4.KeyDown, Button3.KeyDown, Button2.KeyDown, Button5.KeyDown, Button6.KeyDown, Button7.KeyDown, Button8.KeyDown, Button9.KeyDown, Button10.KeyDown, Button11.KeyDown, Button12.KeyDown, Button13.KeyDown, Button14.KeyDown, CheckedListBox1.KeyDown, CheckedListBox2.KeyDown, CheckedListBox3.KeyDown, CheckedListBox4.KeyDown, CheckedListBox5.KeyDown, CheckedListBox6.KeyDown, CheckedListBox7.KeyDown
        'handle Ctrl+S, Ctrl+O, Ctrl+N, Ctrl+Z, Ctrl+Y.
        Select Case e.KeyData
            ' KeyData includes the modifiers, so each case matches only Ctrl plus that letter;
            ' Ctrl+Shift+S, for example, matches no case and does nothing.
            Case Keys.S Or Keys.Control : frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.O Or Keys.Control : frmMain.OpenToolStripMenuItem.PerformClick()
            Case Keys.N Or Keys.Control : frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.Z Or Keys.Control : frmMain.UndoToolStripMenuItem.PerformClick()
            Case Keys.Y Or Keys.Control : frmMain.RedoToolStripMenuItem.PerformClick()
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Goes through checklistwizard_FormClosing, so this hides the form rather than disposing
        ' it while frmMain is visible.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The numbered navigation buttons below each set a fixed tab index from 0 to 6, one tab per
    ''' step, so adding or reordering tabs means updating these constants.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        TabControl1.SelectedIndex = 3
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TabControl1.SelectedIndex = 2
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TabControl1.SelectedIndex = 4
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        TabControl1.SelectedIndex = 3
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        TabControl1.SelectedIndex = 5
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        TabControl1.SelectedIndex = 4
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        TabControl1.SelectedIndex = 6
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        TabControl1.SelectedIndex = 5
    End Sub

    ''' <summary>
    ''' Also wired to MouseUp and KeyUp so the sync runs after a click or keypress has changed an
    ''' item's check state. It copies each item's state into row 0, writing only cells whose stored
    ''' value differs from the box, so unchanged cells are left untouched.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged, CheckedListBox1.MouseUp, CheckedListBox1.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox1.Items.Count - 1
            'sets checklist item
            If CheckedListBox1.GetItemChecked(i) And wizardChecks(0, i) = 0 Then
                wizardChecks(0, i) = 1
            ElseIf Not CheckedListBox1.GetItemChecked(i) And wizardChecks(0, i) = 1 Then
                wizardChecks(0, i) = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same sync as CheckedListBox1_SelectedIndexChanged, into row 1 (step 2).
    ''' </summary>
    Private Sub CheckedListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox2.SelectedIndexChanged, CheckedListBox2.MouseUp, CheckedListBox2.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox2.Items.Count - 1
            'sets checklist item
            If CheckedListBox2.GetItemChecked(i) And wizardChecks(1, i) = 0 Then
                wizardChecks(1, i) = 1
            ElseIf Not CheckedListBox2.GetItemChecked(i) And wizardChecks(1, i) = 1 Then
                wizardChecks(1, i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same sync, into row 2 (step 3).
    ''' </summary>
    Private Sub CheckedListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox3.SelectedIndexChanged, CheckedListBox3.MouseUp, CheckedListBox3.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox3.Items.Count - 1
            'sets checklist item
            If CheckedListBox3.GetItemChecked(i) And wizardChecks(2, i) = 0 Then
                wizardChecks(2, i) = 1
            ElseIf Not CheckedListBox3.GetItemChecked(i) And wizardChecks(2, i) = 1 Then
                wizardChecks(2, i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same sync, into row 3 (step 4).
    ''' </summary>
    Private Sub CheckedListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox4.SelectedIndexChanged, CheckedListBox4.MouseUp, CheckedListBox4.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox4.Items.Count - 1
            'sets checklist item
            If CheckedListBox4.GetItemChecked(i) And wizardChecks(3, i) = 0 Then
                wizardChecks(3, i) = 1
            ElseIf Not CheckedListBox4.GetItemChecked(i) And wizardChecks(3, i) = 1 Then
                wizardChecks(3, i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same sync, into row 4 (step 5).
    ''' </summary>
    Private Sub CheckedListBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox5.SelectedIndexChanged, CheckedListBox5.MouseUp, CheckedListBox5.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox5.Items.Count - 1
            'sets checklist item
            If CheckedListBox5.GetItemChecked(i) And wizardChecks(4, i) = 0 Then
                wizardChecks(4, i) = 1
            ElseIf Not CheckedListBox5.GetItemChecked(i) And wizardChecks(4, i) = 1 Then
                wizardChecks(4, i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same sync, into row 5 (step 6).
    ''' </summary>
    Private Sub CheckedListBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox6.SelectedIndexChanged, CheckedListBox6.MouseUp, CheckedListBox6.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox6.Items.Count - 1
            'sets checklist item
            If CheckedListBox6.GetItemChecked(i) And wizardChecks(5, i) = 0 Then
                wizardChecks(5, i) = 1
            ElseIf Not CheckedListBox6.GetItemChecked(i) And wizardChecks(5, i) = 1 Then
                wizardChecks(5, i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same sync, into row 6 (step 7).
    ''' </summary>
    Private Sub CheckedListBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox7.SelectedIndexChanged, CheckedListBox7.MouseUp, CheckedListBox7.KeyUp
        '# if checked, set appropriate bit to 1, else set it to zero.

        For i As Integer = 0 To CheckedListBox7.Items.Count - 1
            'sets checklist item
            If CheckedListBox7.GetItemChecked(i) And wizardChecks(6, i) = 0 Then
                wizardChecks(6, i) = 1
            ElseIf Not CheckedListBox7.GetItemChecked(i) And wizardChecks(6, i) = 1 Then
                wizardChecks(6, i) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checks all seven steps, shows either a congratulation or the list of incomplete steps, and
    ''' in the second case switches to the tab of the first incomplete one.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim stepNumber As Integer = 0
        Dim sum As Integer
        Dim i As Integer
        Dim j As Integer

        ' Stays -1 only when every step is complete, and in that case it is never used.
        Dim firstMissing As Integer = -1

        allmessage(0) = "Step 1:  State the model objectives"
        allmessage(1) = "Step 2:  Bound the system of interest"
        allmessage(2) = "Step 3:  Identify critical model components within the system of interest"
        allmessage(3) = "Step 4:  Articulate the relationships among the components of interest"
        allmessage(4) = "Step 5:  Represent the conceptual model"
        allmessage(5) = "Step 6:  Describe the expected pattern of model behavior"
        allmessage(6) = "Step 7:  Test, review, and revise as needed"

        ' Reset on every click so labels from an earlier check do not pile up in the message.
        missingmessage = "There are incomplete steps.  Please check..." + vbNewLine

        For i = 0 To 6
            sum = 0
            ' Each step is read as exactly ten cells, 0 to 9, whatever the number of items in its
            ' list box.
            For j = 0 To 9
                sum = sum + wizardChecks(i, j)
            Next
            ' With every cell 0 or 1, a step needs all ten checked; for example, nine checked
            ' items give a sum of 9 and add that step's label to the message.
            If (sum < 10) Then
                If firstMissing = -1 Then firstMissing = i
                missingmessage = missingmessage + vbNewLine + allmessage(i)
            Else
                ' stepNumber counts complete steps, so 7 means every step passed.
                stepNumber += 1 : ' the step is counted as "one"
            End If
        Next

        'show the user the steps that are missing
        If (stepNumber = 7) Then
            MessageBox.Show("All checklist steps have been completed", "Congratulations!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(missingmessage)
            ' If steps 3 and 5 are incomplete, the message lists both labels and firstMissing is
            ' 2, selecting the third tab.
            TabControl1.SelectedIndex = firstMissing
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever wizardChecks raises ChecksChanged; a False argument is ignored, so the grid
    ''' can change without marking the file unsaved.
    ''' </summary>
    Public Sub ChecksChanged(ByVal doUpdate As Boolean) Handles wizardChecks.ChecksChanged
        ' If changes in the model data, update the toolbar accordingly
        If doUpdate Then
            ' Passes this form and the current tab so frmMain.signalUnsaved knows which step was
            ' being edited.
            frmMain.signalUnsaved(True, Me, TabControl1.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same ten-cells-summing-to-10 test as Button5_Click but shows nothing and selects
    ''' no tab, returning True only when all seven steps pass.
    ''' </summary>
    Public Function verifyChecklist()

        Dim stepNumber As Integer = 0
        Dim sum As Integer
        Dim i As Integer
        Dim j As Integer
        Dim firstMissing As Integer = -1

        For i = 0 To 6
            sum = 0
            For j = 0 To 9
                sum = sum + wizardChecks(i, j)
            Next
            If (sum < 10) Then
                If firstMissing = -1 Then firstMissing = i
            Else
                stepNumber += 1 : ' the step is counted as "one"
            End If
        Next

        If (stepNumber = 7) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub clearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearAll.Click

        ' Only OK changes anything; Cancel or closing the box leaves the grid as it was.
        Dim answer As MsgBoxResult = MsgBox("Are you sure you want to clear all boxes?", MsgBoxStyle.OkCancel)
        Select Case answer
            Case MsgBoxResult.Ok
                ' ClearAll and then DumpMe are called on the grid, after which tab 0 is passed to
                ' signalUnsaved instead of the current tab.
                wizardChecks.ClearAll()
                wizardChecks.DumpMe()
                'doing this manually rather than with ChecksChanged()
                'as a shortcut
                frmMain.signalUnsaved(True, Me, 0)
        End Select

    End Sub

    Private Sub markAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles markAll.Click
        ' Mirrors clearAll_Click, calling MarkAll in place of ClearAll and likewise passing tab 0
        ' to signalUnsaved.
        Dim answer As MsgBoxResult = MsgBox("Are you sure you want to mark all steps completed?", MsgBoxStyle.OkCancel)
        Select Case answer
            Case MsgBoxResult.Ok
                wizardChecks.MarkAll()
                wizardChecks.DumpMe()
                'doing this manually rather than with ChecksChanged()
                'as a shortcut
                frmMain.signalUnsaved(True, Me, 0)
        End Select
    End Sub

End Class
