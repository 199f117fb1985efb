Imports CYTANOR.NewIconDatabaseDataSetTableAdapters

' The icon library: its database tables, the search window and the recently used icons.
Public Class IconLibraryTests

    Private Shared Function Found(ByVal panel As Control) As String()
        Return panel.Controls.OfType(Of ChildDragSource)().Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub RecentIconsKeepTheLastTwentyDistinctNames()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   ' Empty, as at start-up (other tests drop icons).
                   Main.recentIcons.Clear()
                   Main.recentNames.Clear()
                   ' A partial search for nothing lists all 24 icons, dropped in turn.
                   Main.searchForm.partialMatch.Checked = True
                   Main.searchForm.SearchDatabase("", True)
                   Dim icons As List(Of ChildDragSource) = Main.searchForm.resultsPanel.Controls.OfType(Of ChildDragSource)().ToList()
                   For Each icon As ChildDragSource In icons.Concat({icons.Last()})
                       PictogramTests.Drop(PictogramTests.Dragged(icon, icon.Text), New Point(200, 150))
                   Next
                   Dim last20() As String = icons.Skip(4).Select(Function(c) c.Text).ToArray()
                   Assert.Equal(last20, Main.recentNames.ToArray())

                   Main.recentIconButton.PerformClick()
                   Assert.True(Main.recentForm.Visible)
                   Assert.Equal(last20, Found(Main.recentForm.iconFlow))
                   Main.recentForm.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchFindsWholeWordsOrPartsAndRefines()
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Dim form As frmSearchResults = Main.searchForm
                   form.partialMatch.Checked = False
                   ' Enter in the main window's search box shows the search window's results.
                   Main.searchTextBox.Text = "Salmon"
                   Ui.Raise(Main.searchTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                   Assert.True(form.Visible)
                   Assert.Equal({"Salmon"}, Found(form.resultsPanel))
                   Dim search = Function(text As String, isNew As Boolean) As String()
                                    form.SearchDatabase(text, isNew)
                                    Return Found(form.resultsPanel)
                                End Function
                   ' By the icon's name (case ignored) and by its category's name.
                   Assert.Equal({"Trout"}, search(" TROUT", True))
                   Assert.Equal({"Heron", "Eagle"}, search("birds", True))
                   ' Nothing for a word in neither, nor for part of a word unless partial match.
                   Assert.Empty(search("zebra", True))
                   Assert.False(form.refineSearch.Enabled)
                   Assert.Empty(search("fore", True))
                   form.partialMatch.Checked = True
                   Assert.Equal({"Forest Canopy", "Forest Floor"}, search("fore", True))
                   ' A refine searches only the last results.
                   Assert.Equal({"Forest Floor"}, search("floo", False))
                   form.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EachAdapterFillsItsTable()
        Dim ds As New NewIconDatabaseDataSet
        Call New AllIconsTableAdapter().Fill(ds.AllIcons)
        Call New FillsTableAdapter().Fill(ds.Fills)
        Call New ParentIconsTableAdapter().Fill(ds.ParentIcons)
        Dim salmon As DataRow = ds.AllIcons.Select("IconName = 'Salmon'").Single()
        Assert.Equal("Fish", salmon.GetParentRow(ds.Relations(0))("ParentName"))
        Assert.Equal({24, 4, 12}, {ds.AllIcons.Rows.Count, ds.Fills.Rows.Count, ds.ParentIcons.Rows.Count})
        Assert.Equal("Grass", ds.Fills.Rows(0)("FillName"))
    End Sub

End Class
