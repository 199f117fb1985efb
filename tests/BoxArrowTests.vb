''' <summary>
''' Drives the main window's box-arrow and display features end to end: each test builds a model
''' with NewModel, works the real tool buttons and menu items, and simulates presses on
''' Main.activeDisplay. Dialogs are answered by queuing Ui.Answer, Ui.Click or Named ahead of the
''' click that opens them. The private helpers wrap the multi-dialog flows for placing hubs and for
''' adding or removing custom hub types, and RemoveHubType leaves the replacements it was offered in
''' a shared field. Results are read back from the display's hub, connection and anchor dictionaries
''' and from Main's hub type tables, while DisplayTests covers adding, renaming and deleting display
''' tabs.
''' </summary>
Public Class BoxArrowTests

    ' The add-hub tool, a click on the display, the hub's name and type.
    Private Shared Function AddHub(ByVal x As Integer, ByVal y As Integer, ByVal name As String, ByVal typeIndex As Integer) As BoxArrowHubData
        ' The tool is armed first; the name and hub-type answers are queued next, and only the
        ' press at (x, y) places the hub, so those dialogs already have their answers when it
        ' lands.
        Main.addHubTool.PerformClick()
        Named(name)
        Ui.Answer(Of dialogHubType)(Sub(d)
                                        d.hubTypeList.SelectedIndex = typeIndex
                                        d.OK_Button.PerformClick()
                                    End Sub)
        Press(MouseButtons.Left, x, y)
        ' The hub just placed is taken to be the last value in the display's myHubs.
        Return Main.activeDisplay.myHubs.Values.Last()
    End Function

    ' Answers a new custom hub type's name and properties (an ellipse).
    Private Shared Sub NewHubType(ByVal name As String)
        Named(name)
        Ui.Answer(Of frmHubProperties)(Sub(p)
                                           ' The HubShape value serves directly as the list index,
                                           ' so the shape list must keep the enum's order; the
                                           ' Circle chosen here is what a later test reads back
                                           ' from HubTypes.
                                           p.boxShape.SelectedIndex = BoxArrowHubType.HubShape.Circle
                                           p.OK_Button.PerformClick()
                                       End Sub)
    End Sub

    ' Customize > Manage custom hub types > Add, for each name.
    Private Shared Sub AddHubTypes(ByVal ParamArray names() As String)
        ' Customize is clicked once for the batch; inside the loop each name's answers are queued
        ' before the Add item whose click opens their dialogs.
        Main.CustomizeToolStripMenuItem.PerformClick()
        For Each name As String In names
            NewHubType(name)
            Main.AddTypeToolStripMenuItem.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Filled by RemoveHubType's answer with the items of replaceWithBox; being shared, it holds
    ''' only the most recent removal's list, so a test reads it right after the call.
    ''' </summary>
    Private Shared replacements As String()

    ' Customize > Manage custom hub types > Remove: gives back the types offered, and keeps the
    ' replacements offered for the type removed.
    Private Shared Function RemoveHubType(ByVal name As String, ByVal replacement As String) As String()
        Dim offered As String() = Nothing
        Ui.Answer(Of dialogHubType)(Sub(d)
                                        offered = d.hubTypeList.Items.Cast(Of String)().ToArray()
                                        ' offered is taken before any selection and replacements
                                        ' after the removed type is selected; the tests expect the
                                        ' replacement list to lack the type being removed, so
                                        ' removing Pond from Pond, Lake, River offers Lake, River.
                                        d.hubTypeList.SelectedItem = name
                                        replacements = d.replaceWithBox.Items.Cast(Of String)().ToArray()
                                        d.replaceWithBox.SelectedItem = replacement
                                        d.OK_Button.PerformClick()
                                    End Sub)
        Main.CustomizeToolStripMenuItem.PerformClick()
        Main.RemoveTypeToolStripMenuItem.PerformClick()
        Return offered
    End Function

    Private Shared Sub PasteOn(ByVal display As Integer)
        ' The tab is switched first so the paste lands on that display rather than on whichever
        ' was active.
        SelectDisplay(display)
        Main.PasteToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub ConnectHubsAddAnAnchorAndSetTheLinksProperties()
        Ui.Run(Sub()
                   NewModel("driverStressor")
                   ' On the driverStressor model, type index 1 is Stressor, as the assert below
                   ' confirms.
                   Dim rain As BoxArrowHubData = AddHub(40, 40, "Rain", 1)
                   Dim flow As BoxArrowHubData = AddHub(300, 40, "Flow", 2)
                   Assert.Equal({"Rain", "Stressor"}, {rain.Text, rain.HubType})
                   Main.addConnectTool.PerformClick()
                   ' Each press is 5 pixels inside the corner its hub was placed at, so it falls
                   ' on the hub; the hub pressed first comes first in link.Hubs.
                   Press(MouseButtons.Left, 45, 45)
                   Press(MouseButtons.Left, 305, 45)
                   Dim link As BoxArrowConnectInfo = Main.activeDisplay.myConnectionInfo.Values.Single()
                   Assert.Equal({rain.HubID, flow.HubID}, link.Hubs)

                   Dim a As Point = Main.activeDisplay.myAnchorPoints(link.AnchorPoints(0)).Location
                   ' X is halfway between the link's two end anchors and Y is that of the first;
                   ' with ends at x 90 and 301, for instance, integer division gives 195.
                   Dim middle As New Point((a.X + Main.activeDisplay.myAnchorPoints(link.AnchorPoints(1)).Location.X) \ 2, a.Y)
                   Main.addAnchorTool.PerformClick()
                   Press(MouseButtons.Left, middle.X, middle.Y)
                   ' The new anchor is inserted between the ends, so the link now holds three and
                   ' the new one sits at index 1.
                   Assert.Equal(3, link.AnchorPoints.Count)
                   Assert.Equal(middle, Main.activeDisplay.myAnchorPoints(link.AnchorPoints(1)).Location)

                   ' A right press 40 pixels along from the first anchor falls on the link and
                   ' makes it the target of the properties item clicked below.
                   Press(MouseButtons.Right, a.X + 40, a.Y)
                   Ui.Answer(Of frmBoxArrowConnection)(Sub(f)
                                                           f.widthBox.Value = 3
                                                           f.thatEndBox.SelectedIndex = 2
                                                           ' The form is closed with its cancel button, yet the
                                                           ' asserts below expect width 3 and end 2 on the
                                                           ' link, so the edits reach the link as the controls
                                                           ' change.
                                                           f.myCancelButton.PerformClick()
                                                       End Sub)
                   Main.OpenPropertiesWindowToolStripMenuItem1.PerformClick()
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.Equal({3, 2}, {link.Width, link.Ends(1)})
               End Sub)
    End Sub

    ' Custom hub types added through Customize, then a hub's text, type, type properties and image
    ' changed through its context menu.
    <Fact>
    Public Sub AddCustomHubTypesAndEditAHub()
        Dim png As String = ImageFile()
        Ui.Run(Sub()
                   NewModel("genericBoxArrow")
                   AddHubTypes("Pond", "Lake")
                   ' Custom types are kept in ModelHubs at custBoxArrowIndex in the order they
                   ' were added.
                   Assert.Equal({"Pond", "Lake"}, Main.ModelHubs(Main.custBoxArrowIndex))
                   Assert.Equal(CInt(BoxArrowHubType.HubShape.Circle), Main.HubTypes("Lake").Shape)
                   Dim hub As BoxArrowHubData = AddHub(40, 40, "Rain", 0)
                   ' The right press inside the new hub makes it the target of the edit items
                   ' clicked below.
                   Press(MouseButtons.Right, 45, 45)

                   Ui.Answer(Of dialogChangeText)(Sub(d)
                                                      d.inputTextBox.Text = "Heavy rain"
                                                      d.OK_Button.PerformClick()
                                                  End Sub)
                   Main.EditTextToolStripMenuItem.PerformClick()
                   Ui.Answer(Of dialogHubType)(Sub(d)
                                                   d.hubTypeList.SelectedIndex = 1
                                                   d.OK_Button.PerformClick()
                                               End Sub)
                   ' Index 1 in the Pond, Lake list is Lake.
                   Main.updateHubTool.PerformClick()
                   Assert.Equal({"Heavy rain", "Lake"}, {hub.Text, hub.HubType})
                   ' This properties form edits the hub type itself, so the width lands on
                   ' HubTypes("Lake") rather than on the hub alone.
                   Ui.Answer(Of frmHubProperties)(Sub(p)
                                                      p.boxWidth.Value = 3
                                                      p.OK_Button.PerformClick()
                                                  End Sub)
                   Main.CustomizeAppearanceUserDefinedOnlyToolStripMenuItem.PerformClick()
                   Assert.Equal(3, Main.HubTypes("Lake").BorderWidth)

                   ' A new image marks the saved model changed.
                   Ui.Click("Save", TempFile("cytanor-hub-image"))
                   ' Saving first clears the changed flag, so the dataChanged assert after the
                   ' image change shows that the image alone set it.
                   Main.SaveToolStripMenuItem.PerformClick()
                   Ui.Click("Open", png)
                   Main.AddChangeImageToolStripMenuItem.PerformClick()
                   Assert.True(Main.dataChanged)
                   Assert.Equal(New Size(50, 50), hub.SavedImage.Size)
                   Assert.True(hub.ShowImage)
                   Ui.Raise(Main.boxArrowMenuStrip, "OnOpening", New System.ComponentModel.CancelEventArgs())
                   Main.ShowImageToolStripMenuItem.PerformClick()
                   Assert.False(hub.ShowImage)
                   Assert.Equal(0, Ui.Unanswered)
               End Sub)
    End Sub

    ' Removing a custom type gives its hubs, on every display, the replacement type, and the
    ' type is offered no more.
    <Fact>
    Public Sub RemovingACustomHubTypeReplacesItOnEveryDisplay()
        Ui.Run(Sub()
                   NewModel("genericBoxArrow")
                   AddHubTypes("Pond", "Lake", "River")
                   Dim first As BoxArrowHubData = AddHub(40, 40, "Marsh", 0)
                   AddDisplay("genericBoxArrow")
                   ' AddDisplay makes the new display active, so the second hub, placed at the
                   ' same spot, lands on the second display.
                   Dim second As BoxArrowHubData = AddHub(40, 40, "Fen", 0)

                   ' The first removal offers all three types, and the hubs on both displays, not
                   ' just the active one, are expected to take the replacement.
                   Assert.Equal({"Pond", "Lake", "River"}, RemoveHubType("Pond", "Lake"))
                   Assert.Equal({"Lake", "River"}, replacements)
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.Equal({"Lake", "Lake"}, {first.HubType, second.HubType})
                   Assert.Equal({"Lake", "River"}, Main.ModelHubs(Main.custBoxArrowIndex))
                   Assert.False(Main.HubTypes.ContainsKey("Pond"))
                   ' Lake is now the type of both hubs, and removing it in turn moves them to
                   ' River.
                   Assert.Equal({"Lake", "River"}, RemoveHubType("Lake", "River"))
                   Assert.Equal("River", second.HubType)
               End Sub)
    End Sub

    ' The generic model offers its own hub types (none yet), to which "<New Type>" adds.
    <Fact>
    Public Sub GenericModelOffersItsOwnHubTypes()
        Ui.Run(Sub()
                   NewModel("genericBoxArrow")
                   Main.addHubTool.PerformClick()
                   Named("Marsh")
                   Dim offered As String() = Nothing
                   ' OK opens two more dialogs, so it is clicked after this answer returns.
                   Ui.Answer(Of dialogHubType)(Sub(d)
                                                   offered = d.hubTypeList.Items.Cast(Of String)().ToArray()
                                                   d.BeginInvoke(New MethodInvoker(AddressOf d.OK_Button.PerformClick))
                                               End Sub)
                   ' These answers serve the name and properties dialogs that choosing <New Type>
                   ' and OK opens, and the press below sets off the whole chain.
                   NewHubType("Pond")
                   Press(MouseButtons.Left, 40, 40)
                   Assert.Equal(0, Ui.Unanswered)
                   ' A generic model with no custom types yet offers only the entry for making
                   ' one.
                   Assert.Equal({"<New Type>"}, offered)
                   Assert.Equal("Pond", Main.activeDisplay.myHubs.Values.Single().HubType)
                   Assert.Equal({"Pond"}, Main.ModelHubs(Main.custBoxArrowIndex))
               End Sub)
    End Sub

    ' A hub cut from a box-arrow display is not pasted on a pictogram display, nor the
    ' reverse; on a display of its own kind it is (Mono's clipboard carries it in the process).
    <Fact>
    Public Sub HubsDoNotPasteAcrossPictogramAndBoxArrowDisplays()
        Dim png As String = ImageFile()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   ' Kept before AddDisplay changes activeDisplay, so both displays can be checked
                   ' later.
                   Dim pictogram As visualDisplay = Main.activeDisplay
                   Main.addImageTool.PerformClick()
                   Ui.Click("Open", png)
                   Named("Heron")
                   Press(MouseButtons.Left, 40, 40)
                   AddDisplay("driverStressor")
                   Dim boxArrow As visualDisplay = Main.activeDisplay
                   AddHub(40, 40, "Rain", 0)

                   ' Cut takes the hub just placed, which is the selection on the box-arrow
                   ' display.
                   Main.CutToolStripMenuItem.PerformClick()
                   PasteOn(0)
                   ' Single fails if the paste put anything on the pictogram display.
                   Assert.Equal("Heron", pictogram.myHubs.Values.Single().Text)
                   PasteOn(1)
                   Assert.Equal("Rain", boxArrow.myHubs.Values.Single().Text)

                   SelectDisplay(0)
                   ' The press 5 pixels inside the icon selects it, so Cut takes it.
                   Press(MouseButtons.Left, 45, 45)
                   Main.CutToolStripMenuItem.PerformClick()
                   PasteOn(1)
                   Assert.Equal("Rain", boxArrow.myHubs.Values.Single().Text)
                   PasteOn(0)
                   Assert.Equal("Heron", pictogram.myHubs.Values.Single().Text)

                   ' A copied icon still pastes, with its image, after its display is cleared.
                   Main.CopyToolStripMenuItem.PerformClick()
                   Ui.Answer(Of dialogClear)(Sub(c) c.OK_Button.PerformClick())
                   Main.clearCurrentTab.PerformClick()
                   Main.PasteToolStripMenuItem.PerformClick()
                   ' Single proves the cleared display holds only the pasted icon, and its saved
                   ' image keeps its 40 by 20 size.
                   Assert.Equal(New Size(40, 20), pictogram.myHubs.Values.Single().SavedImage.Size)
               End Sub)
    End Sub

End Class

Public Class DisplayTests

    Private Shared Function TabNames() As String()
        ' Captions include the trailing <Add New Display> page, which the asserted lists end with.
        Return Main.visualWindow.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text).ToArray()
    End Function

    <Fact>
    Public Sub AddRenameAndDeleteADisplay()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   AddDisplay("stateTransition")
                   Assert.Equal({"Display 1", "Display 2", "<Add New Display>"}, TabNames())
                   ' A display is the first control on its tab page, and the new one becomes
                   ' active.
                   Assert.Same(Main.visualWindow.TabPages(1).Controls(0), Main.activeDisplay)
                   ' stateTransition gives model type 2, while the next test expects 1 for
                   ' driverStressor.
                   Assert.Equal(2, Main.activeDisplay.myModelType)
                   Assert.True(Main.addHubTool.Visible)
                   ' The new display covers its page, so a hub dragged on it stays on it.
                   Assert.Equal(Main.visualWindow.TabPages(0).Size, Main.activeDisplay.Size)

                   Ui.Answer(Of dialogTabText)(Sub(d)
                                                   d.TextBox1.Text = "Wetland"
                                                   d.OK_Button.PerformClick()
                                               End Sub)
                   Main.RenameToolStripMenuItem.PerformClick()
                   Assert.Equal("Wetland", Main.visualWindow.TabPages(1).Text)
                   ' The main window is enabled again once the rename dialog has closed.
                   Assert.True(Main.Enabled)

                   Ui.Click("Yes")
                   Main.DeleteToolStripMenuItem5.PerformClick()
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.Equal({"Display 1", "<Add New Display>"}, TabNames())
                   ' With the second tab gone, the first display becomes active again.
                   Assert.Same(Main.visualWindow.TabPages(0).Controls(0), Main.activeDisplay)
               End Sub)
    End Sub

    ' Deleting the last display makes a new one of the type asked, each time.
    <Fact>
    Public Sub DeletingTheLastDisplayMakesANewOne()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   ' Two passes show that the replacement display can itself be deleted and
                   ' replaced.
                   For Each pass As Integer In {1, 2}
                       Ui.Click("Yes")
                       Ui.Click("OK")
                       ' Queued before the delete: Yes to confirm it, OK to a message, then the
                       ' model type for the replacement display.
                       AnswerModelType("driverStressor")
                       Main.DeleteToolStripMenuItem5.PerformClick()
                       Assert.Equal(0, Ui.Unanswered)
                       Assert.Equal({"Display 1", "<Add New Display>"}, TabNames())
                       ' Model type 1 matches the driverStressor answer.
                       Assert.Equal(1, Main.activeDisplay.myModelType)
                       Assert.True(Main.activeDisplay.Visible)
                   Next
               End Sub)
    End Sub

End Class
