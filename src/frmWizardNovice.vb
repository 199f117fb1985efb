''' <summary>
''' A four-page wizard form that steps through four GroupBox pages with Next and Back buttons.
''' FrameIndex is the index of the page now visible in WizardFrameCollection. Load and both buttons
''' hide the current page, place the new page at the same size and position, and enable or disable
''' the buttons so FrameIndex stays between 0 and 3. Two link labels show or hide extra text boxes,
''' and the handlers on all twelve RichTextBoxes clear any selection and move focus to Label1, so
''' their text cannot be selected. Closing the form resets controls on frmMain.
''' </summary>
Public Class frmWizardNovice

    ''' <summary>
    ''' The wizard pages in display order; the position of a GroupBox here is the FrameIndex at
    ''' which it appears.
    ''' </summary>
    Private WizardFrameCollection() As GroupBox
    ''' <summary>
    ''' Index into WizardFrameCollection of the visible page; the Next and Back enabling rules keep
    ''' it within 0 to 3.
    ''' </summary>
    Private FrameIndex As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' This must follow InitializeComponent, because the designer creates GroupBox1 to
        ' GroupBox4 there; before that call the fields are Nothing and the array would hold no
        ' pages.
        WizardFrameCollection = New GroupBox() {GroupBox1, GroupBox2, GroupBox3, GroupBox4}
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
    ''' <summary>
    ''' Flips RichTextBox3 between shown and hidden, so a second click undoes the first.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If RichTextBox3.Visible = True Then
            RichTextBox3.Visible = False
        Else
            RichTextBox3.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same toggle as LinkLabel1, applied to RichTextBox4.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If RichTextBox4.Visible = True Then
            RichTextBox4.Visible = False
        Else
            RichTextBox4.Visible = True
        End If

    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub RichTextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox4.TextChanged

    End Sub

    Private Sub RichTextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox3.TextChanged

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' The address opened here is also written out as LinkLabel3's text, so the two must be
        ' changed together. Process.Start hands the address to the shell, which opens the default
        ' browser.
        ' Mono does not, so on Unix the address goes to the desktop's opener, xdg-open.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", "http://research.example/program/")
        Else
            Process.Start("http://research.example/program/")
        End If
    End Sub
    ''' <summary>
    ''' Runs for every way the form closes, including btnClose and the title-bar close box. So
    ''' frmMain's wizardComboBox always returns to its first entry and wizardChecklist is shown
    ''' again.
    ''' </summary>
    Private Sub frmWizardNovice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.wizardComboBox.SelectedIndex = 0
        frmMain.wizardChecklist.Show()
    End Sub
    ''' <summary>
    ''' Puts the first page in the visible area and hides the other three. Back starts disabled
    ''' because FrameIndex begins at 0 and there is no earlier page.
    ''' </summary>
    Private Sub frmNovice_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load
        With WizardFrameCollection(0)
            ' The same size and location are set in btnNext_Click and btnBack_Click, so all three
            ' places must be changed together or pages will move when the user steps through them.
            .Size = New Size(676, 418)
            .Location = New Point(0, 0)
            .Visible = True
        End With
        WizardFrameCollection(1).Visible = False
        WizardFrameCollection(2).Visible = False
        WizardFrameCollection(3).Visible = False
        btnBack.Enabled = False
    End Sub

    ''' <summary>
    ''' Hides the current page, moves forward one, and shows the next page. Example: at FrameIndex
    ''' 2, page 2 is hidden, the index becomes 3, Next is disabled, and GroupBox4 is shown.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles btnNext.Click
        WizardFrameCollection(FrameIndex).Visible = False
        FrameIndex = FrameIndex + 1
        ' 3 is the last index of the four-element array. Disabling Next here keeps a further click
        ' from moving the index to 4, which is outside the array. Adding or removing pages means
        ' changing this number.
        If FrameIndex = 3 Then btnNext.Enabled = False
        ' After any forward step the index is at least 1, so there is always a page to go back to.
        btnBack.Enabled = True
        ' Size and location are set again on every step, so each page fills the same area whatever
        ' its designer layout.
        With WizardFrameCollection(FrameIndex)
            .Size = New Size(676, 418)
            .Location = New Point(0, 0)
            .Visible = True
        End With

    End Sub

    ''' <summary>
    ''' The reverse of btnNext_Click. The old page is hidden before FrameIndex changes, because
    ''' afterwards the index points at the new page.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles btnBack.Click
        WizardFrameCollection(FrameIndex).Visible = False
        FrameIndex = FrameIndex - 1
        ' After stepping back the index is at most 2, so a later page always exists.
        btnNext.Enabled = True
        With WizardFrameCollection(FrameIndex)
            .Size = New Size(676, 418)
            .Location = New Point(0, 0)
            .Visible = True
        End With
        ' Example: going back from FrameIndex 1 reaches 0, so Back is disabled and the index can
        ' never become -1.
        If FrameIndex = 0 Then
            btnBack.Enabled = False
        Else
            btnBack.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so the frmMain reset in frmWizardNovice_FormClosing happens on
    ''' this path as well.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub RichTextBox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox6.TextChanged

    End Sub

    Private Sub RichTextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox5.TextChanged

    End Sub

    Private Sub RichTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox2.TextChanged

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub RichTextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox9.TextChanged

    End Sub

    Private Sub RichTextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox8.TextChanged

    End Sub

    Private Sub RichTextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox7.TextChanged

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub RichTextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox12.TextChanged

    End Sub

    Private Sub RichTextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox11.TextChanged

    End Sub

    Private Sub RichTextBox10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox10.TextChanged

    End Sub

    ''' <summary>
    ''' Clearing the selection and giving focus to Label1 means the box never keeps focus or a
    ''' caret. The text can be read but not selected. The same pair of lines is repeated in the
    ''' GotFocus, MouseDoubleClick and SelectionChanged handlers of every RichTextBox, one to
    ''' twelve.
    ''' </summary>
    Private Sub RichTextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.GotFocus
        RichTextBox1.SelectionLength = 0
        Label1.Focus()
    End Sub

    ''' <summary>
    ''' A double-click would otherwise select a word. This handler removes that selection and sends
    ''' focus away again.
    ''' </summary>
    Private Sub RichTextBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDoubleClick
        RichTextBox1.SelectionLength = 0
        Label1.Focus()
    End Sub

    ''' <summary>
    ''' Catches selections made by dragging or with the keyboard, which GotFocus alone does not see
    ''' once the box already has focus.
    ''' </summary>
    Private Sub RichTextBox1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.SelectionChanged
        RichTextBox1.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox2.GotFocus
        RichTextBox2.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseDoubleClick
        RichTextBox2.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox2.SelectionChanged
        RichTextBox2.SelectionLength = 0
        Label1.Focus()
    End Sub

    ''' <summary>
    ''' RichTextBox3 gets the same treatment even though LinkLabel1 can hide it. While it is hidden
    ''' it cannot take focus, so the handlers only matter when it is shown.
    ''' </summary>
    Private Sub RichTextBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox3.GotFocus
        RichTextBox3.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseDoubleClick
        RichTextBox3.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox3_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox3.SelectionChanged
        RichTextBox3.SelectionLength = 0
        Label1.Focus()

    End Sub

    ''' <summary>
    ''' RichTextBox4 is the box toggled by LinkLabel2 and follows the same pattern as RichTextBox3.
    ''' </summary>
    Private Sub RichTextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox4.GotFocus
        RichTextBox4.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox4_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox4.MouseDoubleClick
        RichTextBox4.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox4.SelectionChanged
        RichTextBox4.SelectionLength = 0
        Label1.Focus()

    End Sub

    ''' <summary>
    ''' The same handler set as for the first boxes. Any new RichTextBox added to a page needs all
    ''' three handlers to behave the same way.
    ''' </summary>
    Private Sub RichTextBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox5.GotFocus
        RichTextBox5.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox5_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox5.MouseDoubleClick
        RichTextBox5.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox5_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox5.SelectionChanged
        RichTextBox5.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox6.GotFocus
        RichTextBox6.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox6_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox6.MouseDoubleClick
        RichTextBox6.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox6_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox6.SelectionChanged
        RichTextBox6.SelectionLength = 0
        Label1.Focus()

    End Sub

    ''' <summary>
    ''' Focus goes to Label1 for boxes on every page, not only the first.
    ''' </summary>
    Private Sub RichTextBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox7.GotFocus
        RichTextBox7.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox7_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox7.MouseDoubleClick
        RichTextBox7.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox7_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox7.SelectionChanged
        RichTextBox7.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox8.GotFocus
        RichTextBox8.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox8_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox8.MouseDoubleClick
        RichTextBox8.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox8_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox8.SelectionChanged
        RichTextBox8.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox9.GotFocus
        RichTextBox9.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox9_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox9.MouseDoubleClick
        RichTextBox9.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox9_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox9.SelectionChanged
        RichTextBox9.SelectionLength = 0
        Label1.Focus()

    End Sub

    ''' <summary>
    ''' The same pattern continues for RichTextBox10, RichTextBox11 and RichTextBox12, each with a
    ''' GotFocus, MouseDoubleClick and SelectionChanged handler.
    ''' </summary>
    Private Sub RichTextBox10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox10.GotFocus
        RichTextBox10.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox10_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox10.MouseDoubleClick
        RichTextBox10.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox10_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox10.SelectionChanged
        RichTextBox10.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox11.GotFocus
        RichTextBox11.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox11_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox11.MouseDoubleClick
        RichTextBox11.SelectionLength = 0
        Label1.Focus()
    End Sub

    Private Sub RichTextBox11_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox11.SelectionChanged
        RichTextBox11.SelectionLength = 0
        Label1.Focus()

    End Sub

    ''' <summary>
    ''' Last box in the series. The set of handlers is identical for each box, so a change in
    ''' behaviour must be repeated in all thirty-six of them.
    ''' </summary>
    Private Sub RichTextBox12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox12.GotFocus
        RichTextBox12.SelectionLength = 0
        Label1.Focus()

    End Sub

    Private Sub RichTextBox12_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox12.MouseDoubleClick
        RichTextBox12.SelectionLength = 0
        Label1.Focus()
    End Sub

    ''' <summary>
    ''' As with the others, the selection is cleared before focus moves, so no highlighted text is
    ''' left behind in RichTextBox12.
    ''' </summary>
    Private Sub RichTextBox12_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox12.SelectionChanged
        RichTextBox12.SelectionLength = 0
        Label1.Focus()

    End Sub
End Class
