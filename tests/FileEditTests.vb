''' <summary>
''' The File and Edit menus and the crash-recovery save, driven as a user drives them.
''' </summary>
Public Class FileEditTests

    ''' <summary>
    ''' Picks the tool, then presses at (x, y) and releases 40 to the right and 30 down; AddText's
    ''' (200, 200), for one, releases at (240, 230).
    ''' </summary>
    Private Shared Sub Tool(ByVal tool As ToolStripButton, ByVal x As Integer, ByVal y As Integer)
        Pick(tool)
        Mouse("OnMouseDown", x, y)
        Mouse("OnMouseUp", x + 40, y + 30)
    End Sub

    ''' <summary>
    ''' Draws a rectangle 40 wide and 30 high from (x, y), so (20, 250) gives the bounds (20, 250,
    ''' 40, 30) that the serialize test reads back from the file.
    ''' </summary>
    Private Shared Sub DrawRectangle(ByVal x As Integer, ByVal y As Integer)
        Draw(Main.theRectangleTool, x, y, x + 40, y + 30)
    End Sub

    Private Shared Sub AddText()
        ' The text is set up before the tool click whose dialog asks for it.
        AnswerText("Reef")
        Tool(Main.addTextTool, 200, 200)
    End Sub

    ' Adds the hubs Fish and Water with the hub tool and joins them with the connect tool.
    Private Shared Sub AddConnectedHubs()
        ' Fish lands at (50, 50) and Water at (300, 50), so Fish is the first hub added and the
        ' first key in the display's hubs.
        For Each x As Integer In {50, 300}
            Dim text As String = If(x = 50, "Fish", "Water")
            Named(text)
            ' The hub-type dialog's OK is set up ahead of each hub click, like the name.
            Ui.Answer(Of dialogHubType)(Sub(d) d.OK_Button.PerformClick())
            Tool(Main.addHubTool, x, 50)
        Next
        Main.addConnectTool.PerformClick()
        ' Two presses, 5 pixels inside Fish and then inside Water, make one connection; the tests
        ' select the hubs again at these same two points.
        Mouse("OnMouseDown", 55, 55)
        Mouse("OnMouseDown", 305, 55)
    End Sub

    Private Shared Function Saved(ByVal path As String, ByVal display As Integer) As Integer
        ' Reads the file back, so the count is what was written to disk rather than what the open
        ' model holds.
        Return FileManagement.Deserialize(path).DisplayData(display).mDrawnGraphicsInfo.Count
    End Function

    <Fact>
    Public Sub ProjectInformationShowsAndHides()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Main.ProjectInformationToolStripMenuItem.PerformClick()
                   Assert.True(Main.projectForm.Visible)
                   Main.ProjectInformationToolStripMenuItem.PerformClick()
                   Assert.False(Main.projectForm.Visible)
                   ' Shown modeless before, the project information still answers in the next New.
                   NewModel("pictogram")
                   ' Zero unanswered shows that every dialog set up for the second New was met and
                   ' none is left waiting.
                   Assert.Equal(0, Ui.Unanswered)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewAndExitAskToSaveChanges()
        Dim path As String = TempFile("cytanor-keep")
        Ui.Run(Sub()
                   NewModel("pictogram")
                   DrawRectangle(20, 20)
                   ' Cancel, or Yes and then Cancel in the save dialog, keeps the model.
                   Ui.Click("Cancel")
                   Main.NewToolStripMenuItem.PerformClick()
                   ' This Cancel meets the question raised by Exit, which then leaves the main
                   ' window open.
                   Ui.Click("Cancel")
                   Main.ExitToolStripMenuItem.PerformClick()
                   Assert.True(Main.Visible)
                   Ui.Click("Yes")
                   Ui.Click("Cancel")
                   Main.NewToolStripMenuItem.PerformClick()
                   Assert.Equal(0, Ui.Unanswered)
                   ' The single rectangle is still there after all three refusals.
                   Assert.Equal(1, Main.activeDisplay.DrawnGraphicsInfo.Count)
                   ' Yes saves, then starts the new model.
                   Ui.Click("Yes")
                   Ui.Click("Save", path)
                   ' The model choice for the next New is set up after the save answers, since the
                   ' save question comes first.
                   AnswerStart("driverStressor")
                   Main.NewToolStripMenuItem.PerformClick()
                   ' The file holds the one rectangle on display 0, and the new model is a
                   ' driverStressor one, of type 1.
                   Assert.Equal(1, Saved(path, 0))
                   Assert.Equal(1, Main.activeDisplay.myModelType)
                   ' No goes on without saving.
                   DrawRectangle(20, 20)
                   Ui.Click("No")
                   AnswerStart("pictogram")
                   Main.NewToolStripMenuItem.PerformClick()
                   Assert.Equal(0, Ui.Unanswered)
                   ' No discarded the rectangle: the new pictogram display starts with no
                   ' graphics.
                   Assert.Equal(0, Main.activeDisplay.DrawnGraphicsInfo.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub CrashRecoverySavesTheModel()
        Dim path As String = TempFile("cytanor-recovery")
        Ui.Run(Sub()
                   NewModel("pictogram")
                   DrawRectangle(20, 20)
                   Dim app As Object = CYTANOR.My.MyProject.Application
                   ' The handler is private to the application object, so it is found by
                   ' reflection and called with the arguments an unhandled exception would bring.
                   Dim handler As Reflection.MethodInfo = app.GetType().GetMethod("MyApplication_UnhandledException", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   ' The event arguments carry True for exiting the application and a bare
                   ' Exception.
                   Dim args() As Object = {app, New ApplicationServices.UnhandledExceptionEventArgs(True, New Exception())}
                   Try
                       ' Two OK answers and then the save dialog's path are set up before the
                       ' handler runs.
                       Ui.Click("OK")
                       Ui.Click("OK")
                       Ui.Click("Save", path)
                       handler.Invoke(app, args)
                       Assert.Equal(1, Saved(path, 0))
                       ' A second crash during recovery asks nothing more.
                       handler.Invoke(app, args)
                       Assert.Equal(0, Ui.Unanswered)
                   Finally
                       ' Cleared in Finally, even when an assertion fails, so the crash state this
                       ' test leaves on Main does not carry into later tests.
                       Main.isCrashing = False
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveUndoAndOpenKeepAWorkingModel()
        Dim path As String = TempFile("cytanor-saved")
        Dim notModel As String = TempFile("cytanor-no-model")
        ' Plain text written under a temp name gives Open a file that is not a model.
        IO.File.WriteAllText(notModel, "not a model")
        Ui.Run(Sub()
                   NewModel("pictogram")
                   ' Both rectangles go on the second display, the one AddDisplay leaves active.
                   AddDisplay("pictogram")
                   DrawRectangle(20, 20)
                   DrawRectangle(120, 20)
                   ' Save with no file yet goes to Save As.
                   Ui.Click("Save", path)
                   Main.SaveToolStripMenuItem.PerformClick()
                   ' The title becomes the saved file's name, here cytanor-saved.
                   Assert.Equal("cytanor-saved", Main.Text)
                   ' Undo shows display 1; a change there keeps display 2's graphic, and Save
                   ' writes the smaller model over the file without asking.
                   Main.UndoToolStripMenuItem.PerformClick()
                   DrawRectangle(20, 200)
                   Main.SaveToolStripMenuItem.PerformClick()
                   ' Worked: display 2 held 2 rectangles, Undo took one back, and the new
                   ' rectangle went to display 1, so index 1 holds 1 in the file.
                   Assert.Equal(1, Saved(path, 1))
                   ' The same after opening the saved model.
                   Ui.Click("Open", path)
                   Main.OpenToolStripMenuItem.PerformClick()
                   DrawRectangle(20, 300)
                   Main.SaveToolStripMenuItem.PerformClick()
                   ' After Open, display 1 (index 0) is drawn on: its earlier rectangle plus this
                   ' one make 2, and display 2 still holds 1.
                   Assert.Equal(2, Saved(path, 0))
                   Assert.Equal(1, Saved(path, 1))
                   ' A file that is no model leaves the cleared model, still working.
                   Ui.Click("Open", notModel)
                   ' This OK meets the message Open shows for the file that is not a model.
                   Ui.Click("OK")
                   Main.OpenToolStripMenuItem.PerformClick()
                   Assert.Equal("Untitled", Main.Text)
                   DrawRectangle(20, 20)
                   ' The cleared model still takes drawing: one new rectangle gives a count of 1
                   ' on display 0.
                   Assert.Equal(1, Main.md.DisplayData(0).mDrawnGraphicsInfo.Count)
                   Assert.Equal(0, Ui.Unanswered)
               End Sub)
    End Sub

    <Fact>
    Public Sub UndoThenRedoGiveBackTheStates()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   ' A fresh model has nothing to undo.
                   Assert.False(Main.UndoToolStripMenuItem.Enabled)
                   ' 21 changes: the oldest state falls off, 20 are kept.
                   For i As Integer = 1 To 21
                       DrawRectangle(10 * i, 10)
                   Next
                   ' Worked: 21 rectangles give a count of 21, each Undo removes one, from 20 down
                   ' to 1, and after the twentieth Undo is disabled, because the empty state was
                   ' the one that fell off.
                   For i As Integer = 20 To 1 Step -1
                       Main.UndoToolStripMenuItem.PerformClick()
                       Assert.Equal(i, Main.activeDisplay.DrawnGraphicsInfo.Count)
                   Next
                   Assert.False(Main.UndoToolStripMenuItem.Enabled)
                   ' Redo walks the same states forward, from 2 to 21, after which nothing is left
                   ' to redo.
                   For i As Integer = 2 To 21
                       Main.RedoToolStripMenuItem.PerformClick()
                       Assert.Equal(i, Main.activeDisplay.DrawnGraphicsInfo.Count)
                   Next
                   Assert.False(Main.RedoToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndDeleteGraphicsAndText()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim d As visualDisplay = Main.activeDisplay
                   ' Paste with an empty clipboard does nothing.
                   Clipboard.Clear()
                   Main.PasteToolStripMenuItem.PerformClick()
                   DrawRectangle(20, 20)
                   AddText()
                   ' The text's top left corner, taken from its bounds, is used to select the text
                   ' in the loop.
                   Dim textAt As PointF = d.UserTextGraphics.Values(0).GetBounds.Location
                   ' Copy, paste, cut, delete and paste a graphic, then a text.
                   For Each p As PointF In {New PointF(18, 35), textAt}
                       Tool(Main.theSelectTool, CInt(p.X) + 2, CInt(p.Y) + 2)
                       Main.CopyToolStripMenuItem.PerformClick()
                       Main.PasteToolStripMenuItem.PerformClick()
                       ' Distinct counts 3 only when the paste added a new entry rather than
                       ' repeating the selected one.
                       Assert.Equal(3, d.drawingOrderItem.Distinct().Count())
                       Main.CutToolStripMenuItem.PerformClick()
                       Assert.Equal(2, d.drawingOrderItem.Count)
                       ' Selects the original again, so that Delete, not Cut, removes it.
                       Tool(Main.theSelectTool, CInt(p.X) + 2, CInt(p.Y) + 2)
                       ' Opening the Edit menu presses the menu bar, which keeps the selection.
                       Ui.Raise(Main.frmMainMenu, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 10, 0))
                       Main.DeleteToolStripMenuItem.PerformClick()
                       Assert.Equal(1, d.drawingOrderItem.Count)
                       Main.PasteToolStripMenuItem.PerformClick()
                       ' Pasting the cut copy back restores 2 items; after both passes the display
                       ' holds the pasted rectangle and the pasted text.
                       Assert.Equal(2, d.drawingOrderItem.Count)
                   Next
                   Assert.Equal(1, d.DrawnGraphicsInfo.Count)
                   Assert.Equal("Reef", d.UserText.Values(0).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndDeleteHubs()
        Ui.Run(Sub()
                   NewModel("driverStressor")
                   Dim d As visualDisplay = Main.activeDisplay
                   AddConnectedHubs()
                   ' Keys(0) is Fish, the first hub added.
                   Dim fish As Integer = d.myHubs.Keys(0)
                   ' A pasted copy has its own ID; deleting it leaves the first hub's connection.
                   Tool(Main.theSelectTool, 55, 55)
                   Main.CopyToolStripMenuItem.PerformClick()
                   Main.PasteToolStripMenuItem.PerformClick()
                   ' After Paste the selected item is the copy, still named Fish.
                   Assert.Equal("Fish", d.myHubs(d.selectedItem).Text)
                   ' The original keeps its ID under its own key, so the copy was given another.
                   Assert.Equal(fish, d.myHubs(fish).HubID)
                   Main.DeleteToolStripMenuItem.PerformClick()
                   ' Deleting the copy leaves the Fish to Water connection in place.
                   Assert.Equal(1, d.myConnectionInfo.Count)
                   ' Deleting a hub takes its connections with it.
                   Tool(Main.theSelectTool, 305, 55)
                   Main.DeleteToolStripMenuItem.PerformClick()
                   Assert.Equal({fish}, d.myHubs.Keys)
                   Assert.Empty(d.myConnectionInfo)
                   ' Fish's own list of connections is emptied too, not only the display's.
                   Assert.Empty(d.myHubs(fish).Connections)
                   ' A hub cut from a box-arrow display is refused by a pictogram display.
                   Tool(Main.theSelectTool, 55, 55)
                   Main.CutToolStripMenuItem.PerformClick()
                   Assert.Empty(d.myHubs)
                   NewModel("pictogram")
                   Main.PasteToolStripMenuItem.PerformClick()
                   Assert.Empty(Main.activeDisplay.myHubs)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearAsksAndEmptiesTheDisplay()
        Ui.Run(Sub()
                   NewModel("driverStressor")
                   Dim d As visualDisplay = Main.activeDisplay
                   DrawRectangle(20, 20)
                   AddText()
                   AddConnectedHubs()
                   Ui.Answer(Of dialogClear)(Sub(c) c.Cancel_Button.PerformClick())
                   Main.clearCurrentTab.PerformClick()
                   ' Five items: the rectangle, the text, two hubs and their connection; Cancel
                   ' leaves all of them.
                   Assert.Equal(5, d.drawingOrderItem.Count)
                   Ui.Answer(Of dialogClear)(Sub(c) c.OK_Button.PerformClick())
                   Main.clearCurrentTab.PerformClick()
                   Assert.Equal(0, Ui.Unanswered)
                   ' Summing the five collections checks that each one is empty.
                   Assert.Equal(0, d.drawingOrderItem.Count + d.DrawnGraphicsInfo.Count + d.UserText.Count + d.myHubs.Count + d.myConnectionInfo.Count)
                   ' The clear is one change that Undo takes back.
                   Main.UndoToolStripMenuItem.PerformClick()
                   ' One Undo restores all five items at once.
                   Assert.Equal(5, Main.activeDisplay.drawingOrderItem.Count)
                   ' A hub copied before a clear pastes back with its former ID.
                   Tool(Main.theSelectTool, 55, 55)
                   Main.CopyToolStripMenuItem.PerformClick()
                   Ui.Answer(Of dialogClear)(Sub(c) c.OK_Button.PerformClick())
                   Main.clearCurrentTab.PerformClick()
                   Main.PasteToolStripMenuItem.PerformClick()
                   ' The pasted hub is the only one on the cleared display and keeps the name
                   ' Fish.
                   Assert.Equal("Fish", Main.activeDisplay.myHubs.Values.Single().Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ModelSurvivesSerializeThenDeserialize()
        Dim path As String = TempFile("cytanor-roundtrip")
        Ui.Run(Sub()
                   NewModel("driverStressor")
                   AddConnectedHubs()
                   AddText()
                   DrawRectangle(20, 250)
                   AddDisplay("pictogram")
                   ' Serialize and Deserialize are called directly, so no dialog is raised.
                   FileManagement.Serialize(path, Main.md)
                   Dim back As ModelData = FileManagement.Deserialize(path)
                   ' Display types come back in order: 1 for the driverStressor display, 0 for the
                   ' added pictogram one.
                   Assert.Equal({1, 0}, back.DisplayData.Select(Function(v) v.mType))
                   Dim first As visualDisplayData = back.DisplayData(0)
                   Assert.Equal({"Fish", "Water"}, first.mHubs.Values.Select(Function(h) h.Text))
                   ' The connection lists both hubs' keys in the order they were added, and Water
                   ' lists the one connection key.
                   Assert.Equal(first.mHubs.Keys, first.mConnectionInfo.Values(0).Hubs)
                   Assert.Equal(first.mConnectionInfo.Keys, first.mHubs.Values(1).Connections)
                   Assert.Equal("Reef", first.mUserText.Values(0).Text)
                   Dim rect As graphicsData = first.mDrawnGraphicsInfo.Values(0)
                   Assert.Equal(New RectangleF(20, 250, 40, 30), New Drawing2D.GraphicsPath(rect.Points, rect.Types).GetBounds())
                   ' The drawing order records kinds in the order they were made: two hubs, the
                   ' connection, then the text and the rectangle.
                   Assert.Equal({HUB_TYPE, HUB_TYPE, CONNECTION_TYPE, TEXT_TYPE, GRAPHIC_TYPE}, first.mDrawingOrderType)
                   Assert.Equal(Main.md.HubTypes.Keys, back.HubTypes.Keys)
               End Sub)
    End Sub

End Class
