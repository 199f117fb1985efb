Imports System.Drawing.Imaging

''' <summary>
''' Answers the next message box with a click on a button and keeps its text (Ui.Click cannot
''' read it, and Mono's message box shows its text without a Label).
''' </summary>
Friend Module Messages
    ''' <summary>
    ''' A 50 ms timer is started before the caller's action, so its ticks run in the message loop of
    ''' the modal box; the returned function yields the box's text once the box has been answered,
    ''' and Nothing before that.
    ''' </summary>
    Public Function ClickMessage(ByVal button As String) As Func(Of String)
        Dim text As String = Nothing
        Dim ticker As New Timer With {.Interval = 50}
        AddHandler ticker.Tick, Sub()
                                    ' Only a modal form of type MessageBoxForm counts, so other
                                    ' open windows are left alone; until one appears each tick
                                    ' does nothing and the timer keeps running.
                                    Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.GetType.Name = "MessageBoxForm")
                                    If box Is Nothing Then Exit Sub
                                    ' Disposed first so that no later tick can answer a second
                                    ' message box.
                                    ticker.Dispose()
                                    ' The text is read from the form's private msgbox_text field
                                    ' by reflection.
                                    text = CStr(box.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box))
                                    ' Button captions may hold an & marking the access key, so it
                                    ' is removed before comparing, and &Cancel matches Cancel;
                                    ' First throws if no button matches.
                                    Ui.FindAll(Of Button)(box).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                                End Sub
        ticker.Start()
        Return Function() text
    End Function
End Module

Public Class ExportTests

    ' The export dialog opens in an empty folder: Mono's file dialog makes thumbnails of the
    ' images in the folder it shows, and a click on Save meanwhile hangs it.
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "cytanor-exports")

    ' A new pictogram model (New hides the other windows, which the export, copying the
    ' display's pixels from the screen, would take in) with a rectangle of this fill drawn from
    ' (40,40) to (120,100).
    Private Sub DrawRectangle(ByVal fill As Color)
        NewModel("pictogram")
        ' Emptied and made again each time, so the save dialog opens on an empty folder.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        Main.saveImageDialog.InitialDirectory = folder
        ' Set before drawing, since the new rectangle takes the current fill colour; pixel (80,70)
        ' lies inside the (40,40) to (120,100) rectangle and (200,200) outside it.
        Main.shapeFillColor = fill
        Draw(Main.theRectangleTool, 40, 40, 120, 100)
    End Sub

    ' Exports through the menu item as the named file; gives back the image written (Nothing if
    ' none) and leaves the folder empty.
    Private Function Export(ByVal item As ToolStripMenuItem, ByVal name As String) As Bitmap
        Dim path As String = IO.Path.Combine(folder, name)
        ' The save answer is queued before the menu click that opens the dialog.
        Ui.Click("Save", path)
        item.PerformClick()
        Assert.Equal(0, Ui.Unanswered)
        ' No file means the extension wrote nothing, which callers test for with Nothing.
        If Not IO.File.Exists(path) Then Return Nothing
        ' The bytes are read first and the bitmap is built on a MemoryStream, so the file is not
        ' held open and can be deleted at once.
        Dim written As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
        IO.File.Delete(path)
        Return written
    End Function

    <Fact>
    Public Sub ExportWritesWhatTheDisplayShows()
        Ui.Run(Sub()
                   DrawRectangle(Color.Black)
                   Dim im As Bitmap = Export(Main.ColorToolStripMenuItem1, "display.png")
                   Assert.Equal(ImageFormat.Png.Guid, im.RawFormat.Guid)
                   ' The image has the selected tab's size, since the export copies the display's
                   ' pixels.
                   Assert.Equal(Main.visualWindow.SelectedTab.Size, im.Size)
                   ' (80,70) is inside the black rectangle, and (200,200) is on the white
                   ' background.
                   Assert.Equal(Color.Black.ToArgb, im.GetPixel(80, 70).ToArgb)
                   Assert.Equal(Color.White.ToArgb, im.GetPixel(200, 200).ToArgb)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportFormatFollowsTheExtensionAndOtherExtensionsWriteNothing()
        Ui.Run(Sub()
                   DrawRectangle(Color.Black)
                   For Each format As KeyValuePair(Of String, ImageFormat) In New Dictionary(Of String, ImageFormat) From {{".jpg", ImageFormat.Jpeg}, {".bmp", ImageFormat.Bmp}, {".gif", ImageFormat.Gif}}
                       ' Each extension gives its own format's RawFormat GUID in the file written.
                       Assert.Equal(format.Value.Guid, Export(Main.ColorToolStripMenuItem1, "display" & format.Key).RawFormat.Guid)
                   Next
                   ' .tif writes no file, so Export gives Nothing and the folder stays empty.
                   Assert.Null(Export(Main.ColorToolStripMenuItem1, "display.tif"))
                   Assert.Empty(IO.Directory.GetFiles(folder))
               End Sub)
    End Sub

    <Fact>
    Public Sub GrayscaleExportAsksLowerUserLevelsFirstAndGreysEachPixel()
        Ui.Run(Sub()
                   DrawRectangle(Color.FromArgb(200, 100, 50))
                   ' With index 1 in the user-level list, the grayscale export asks before it goes
                   ' on.
                   Main.wizardComboBox.SelectedIndex = 1
                   ' The Cancel answer is in place before the click that shows the message.
                   Dim prompt As Func(Of String) = ClickMessage("Cancel")
                   Main.GrayscaleToolStripMenuItem1.PerformClick()
                   Assert.EndsWith("Click OK to continue with export, or press cancel to return to the model.", prompt())
                   ' After Cancel, nothing has been written.
                   Assert.Empty(IO.Directory.GetFiles(folder))

                   ' OK is queued for the prompt; Export then queues the save answer and clicks
                   ' the same item.
                   ClickMessage("OK")
                   Dim im As Bitmap = Export(Main.GrayscaleToolStripMenuItem1, "grey.png")
                   ' 0.3 * 200 + 0.5 * 100 + 0.2 * 50 = 120
                   Assert.Equal(Color.FromArgb(120, 120, 120).ToArgb, im.GetPixel(80, 70).ToArgb)
                   ' The weights sum to 1, so white's 255 channels stay 255.
                   Assert.Equal(Color.White.ToArgb, im.GetPixel(200, 200).ToArgb)
               End Sub)
    End Sub

End Class

Public Class ReviewTests

    ' Clicks item i of a checklist as a user does (the lists check on click).
    Private Sub Tick(ByVal list As CheckedListBox, ByVal i As Integer)
        ' The press and release land 5 pixels in and 3 down inside item i's rectangle.
        Dim r As Rectangle = list.GetItemRectangle(i)
        Ui.Raise(list, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 3, 0))
        Ui.Raise(list, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 3, 0))
    End Sub

    <Fact>
    Public Sub TypedDocumentationGoesIntoTheModel()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Main.openDescriptButton.PerformClick()
                   Main.ProjectInformationToolStripMenuItem.PerformClick()
                   ' File > New with both windows open hides them and leaves them usable.
                   NewModel("pictogram")
                   Assert.False(Main.documentWindow.Visible Or Main.projectForm.Visible)
                   Main.openDescriptButton.PerformClick()
                   ' Reopened after New, the documentation window is visible and enabled again.
                   Assert.True(Main.documentWindow.Visible And Main.documentWindow.Enabled)
                   Main.documentWindow.rtbDoc.AppendText("Tidal marsh")
                   Assert.True(Main.dataChanged)
                   ' Typing into the rich text box sets dataChanged and reaches DocumentationText
                   ' at once, with no save step.
                   Assert.Contains("Tidal marsh", Main.md.DocumentationText)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProjectInformationOkWritesTheFieldsBack()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Main.ProjectInformationToolStripMenuItem.PerformClick()
                   Assert.True(Main.projectForm.Visible)
                   Main.projectForm.projectNameText.Text = "Marsh"
                   Main.projectForm.locationText.Text = "Bay"
                   ' OK hides the form and copies the name and location into md.
                   Main.projectForm.okButton.PerformClick()
                   Assert.False(Main.projectForm.Visible)
                   Assert.True(Main.dataChanged)
                   Assert.Equal("Marsh", Main.md.ProjectName)
                   Assert.Equal("Bay", Main.md.ProjectLocation)
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpMenuAboutHintsUserLevelAndWizard()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim version As String = Nothing
                   Ui.Answer(Of frmAbout)(Sub(a)
                                              version = a.LabelVersion.Text
                                              a.Close()
                                          End Sub)
                   Main.ProductInformationToolStripMenuItem.PerformClick()
                   ' The version comes from the About box's label, read inside the answer before
                   ' it closes.
                   Assert.Equal("Version: 1.0.0.0", version)
                   Main.ProductHelpToolStripMenuItem.PerformClick()

                   Main.ShowHintsToolStripMenuItem.PerformClick()
                   Assert.True(Main.helpToolTip.Active)
                   Main.ShowHintsToolStripMenuItem.PerformClick()
                   Assert.False(Main.helpToolTip.Active)
                   ' User level index 0 turns hints on; index 2 turns them off and hides the
                   ' checklist.
                   Main.wizardComboBox.SelectedIndex = 0
                   Assert.True(Main.helpToolTip.Active)
                   Main.wizardChecklist.Show()
                   Main.wizardComboBox.SelectedIndex = 2
                   Assert.False(Main.helpToolTip.Active Or Main.wizardChecklist.Visible)

                   Dim pages As String = ""
                   Ui.Answer(Of frmWizardNovice)(Sub(w)
                                                     ' Three Next clicks reach the page with GroupBox4,
                                                     ' where Next is disabled; the link is raised there,
                                                     ' and Back returns to GroupBox3's page, giving True
                                                     ' False True False.
                                                     w.btnNext.PerformClick()
                                                     w.btnNext.PerformClick()
                                                     w.btnNext.PerformClick()
                                                     pages = w.GroupBox4.Visible & " " & w.btnNext.Enabled
                                                     Ui.Raise(w.LinkLabel3, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(w.LinkLabel3.Links(0)))
                                                     w.btnBack.PerformClick()
                                                     pages &= " " & w.GroupBox3.Visible & " " & w.GroupBox4.Visible
                                                     w.btnClose.PerformClick()
                                                 End Sub)
                   Main.OpenWizardToolStripMenuItem.PerformClick()
                   Assert.Equal("True False True False", pages)
                   ' Closing the wizard leaves user level 0 and the checklist shown, with the main
                   ' window enabled.
                   Assert.Equal(0, Main.wizardComboBox.SelectedIndex)
                   Assert.True(Main.wizardChecklist.Visible And Main.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChecklistVerifiesOnlyWhenEveryItemIsTicked()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim checklist As frmWizardChecklist = Main.wizardChecklist
                   Main.OpenChecklistToolStripMenuItem.PerformClick()
                   For Each list As CheckedListBox In Ui.FindAll(Of CheckedListBox)(checklist)
                       For i As Integer = 0 To list.Items.Count - 1
                           ' Every item is ticked except CheckedListBox4's items after the first,
                           ' which leaves step 4 incomplete.
                           If list IsNot checklist.CheckedListBox4 Or i = 0 Then Tick(list, i)
                       Next
                   Next
                   Assert.True(Main.dataChanged)
                   Assert.False(CBool(checklist.verifyChecklist()))
                   Dim missing As Func(Of String) = ClickMessage("OK")
                   checklist.Button5.PerformClick()
                   ' The message names step 4, and the checklist opens on that step's tab, index
                   ' 3.
                   Assert.Equal("There are incomplete steps.  Please check..." & vbNewLine & vbNewLine & "Step 4:  Articulate the relationships among the components of interest", missing())
                   Assert.Equal(3, checklist.TabControl1.SelectedIndex)

                   ' Space on the ticked, selected item takes the tick off, and a click puts it back.
                   Ui.Raise(checklist.CheckedListBox7, "OnKeyDown", New KeyEventArgs(Keys.Space))
                   Ui.Raise(checklist.CheckedListBox7, "OnKeyPress", New KeyPressEventArgs(" "c))
                   Ui.Raise(checklist.CheckedListBox7, "OnKeyUp", New KeyEventArgs(Keys.Space))
                   ' wizardChecks is indexed by list, where CheckedListBox7 is 6, and then by
                   ' item; zero means the tick is off.
                   Assert.Equal(0, checklist.wizardChecks(6, 7))
                   Tick(checklist.CheckedListBox7, 7)
                   Tick(checklist.CheckedListBox4, 1)
                   ' With list 7's item ticked again and list 4's second item ticked,
                   ' verifyChecklist passes.
                   Assert.True(CBool(checklist.verifyChecklist()))
                   Dim done As Func(Of String) = ClickMessage("OK")
                   checklist.Button5.PerformClick()
                   Assert.Equal("All checklist steps have been completed", done())

                   ' An OK answer is queued for the box that clearAll shows before clearing.
                   Ui.Click("OK")
                   checklist.clearAll.PerformClick()
                   Assert.False(CBool(checklist.verifyChecklist()))
                   Assert.Empty(checklist.CheckedListBox7.CheckedItems)
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckModelNamesEachMissingPart()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim report As Func(Of String) = ClickMessage("OK")
                   Main.checkModel.PerformClick()
                   ' Each missing part gets its own starred line.
                   Assert.Equal("Note the following: " & vbNewLine & vbNewLine & "*Project information form not completed." & vbNewLine & "*Checklists not completed." & vbNewLine & "*No model documentation has been provided.", report())
                   ' Each missing part's window is opened for the user to complete.
                   Assert.True(Main.projectForm.Visible And Main.wizardChecklist.Visible And Main.documentWindow.Visible)

                   With Main.projectForm
                       .projectNameText.Text = "Marsh"
                       .locationText.Text = "Bay"
                       .stakeholdersText.Text = "Town"
                       .developText.Text = "Us"
                       .okButton.PerformClick()
                   End With
                   ' OK is queued for the message that markAll shows.
                   Ui.Click("OK")
                   Main.wizardChecklist.markAll.PerformClick()
                   Main.documentWindow.rtbDoc.AppendText("Tidal marsh")
                   ' A fresh ClickMessage is needed, since each one answers only one box.
                   report = ClickMessage("OK")
                   Main.checkModel.PerformClick()
                   Assert.Equal("Model has been checked to confirm the project information form has been modified, the checklist completed, and text input into the documentation field.", report())
               End Sub)
    End Sub

End Class
