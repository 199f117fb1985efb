''' <summary>
''' Saves a pictogram model whose first tab is renamed Wetland through the Save menu, checks that
''' the file exists and the unsaved flag is cleared, then renames the tab, answers No to the save
''' question and opens the file, expecting Wetland and the file's name as the title.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub SaveThenOpenGivesBackTheModel()
        Dim path As String = TempFile("cytanor-save-open")
        Ui.Run(Sub()
                   NewModel("pictogram")
                   Main.visualWindow.TabPages(0).Text = "Wetland"
                   Main.signalUnsaved(True, Main, 0)
                   Ui.Click("Save", path)
                   Main.SaveToolStripMenuItem.PerformClick()
                   Assert.True(IO.File.Exists(path))
                   Assert.False(Main.dataChanged)

                   Main.visualWindow.TabPages(0).Text = "Changed"
                   Main.signalUnsaved(True, Main, 0)
                   Ui.Click("No")
                   Ui.Click("Open", path)
                   Main.OpenToolStripMenuItem.PerformClick()
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.Equal("Wetland", Main.visualWindow.TabPages(0).Text)
                   Assert.Equal("cytanor-save-open", Main.Text)
               End Sub)
    End Sub

End Class
