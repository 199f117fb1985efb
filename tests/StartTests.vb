<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test drives the one default main window on Ui's single forms thread, so the assembly
''' attribute above runs the tests one at a time.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Closes the running main window, so the next access to Main starts the program anew.
    ''' </summary>
    Private Sub CloseProgram()
        If Main.Visible Then
            ' The No is queued before Close so it is already waiting when a prompt about unsaved
            ' changes opens; Ui's timer answers it while that prompt's modal loop runs.
            If Main.dataChanged Then Ui.Click("No")
            Main.Close()
        End If
    End Sub

    <Fact>
    Public Sub StartFillsPalettesAndRunsTheWizard()
        Ui.Run(Sub()
                   CloseProgram()
                   ' Ui only tries the first queued answer, so these answers must be queued in the
                   ' order the dialogs open: wizard, model type, then project information.
                   Ui.Answer(Of frmWizard0)(Sub(w)
                                                w.expertRadio.Checked = True
                                                w.OK_Button.PerformClick()
                                            End Sub)
                   AnswerModelType("driverStressor")
                   Ui.Answer(Of frmProjectInfo)(Sub(p)
                                                    p.projectNameText.Text = "Estuary"
                                                    p.okButton.PerformClick()
                                                End Sub)
                   Main.Show()
                   ' No answers left means every queued dialog really opened during Show.
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.True(Main.Enabled)
                   For Each palette As FlowLayoutPanel In {Main.EcosystemFlowLayout, Main.AnimalFlowLayout, Main.PlantFlowLayout, Main.AnthropogenicFlowLayout, Main.ProcessFlowLayout, Main.OtherFlowLayout}
                       Assert.NotEmpty(palette.Controls.OfType(Of ParentDragSource)())
                   Next
                   Assert.True(DirectCast(Main.EcosystemFlowLayout.Controls(0), ParentDragSource).isEcosystem)
                   Assert.False(DirectCast(Main.AnimalFlowLayout.Controls(0), ParentDragSource).isEcosystem)
                   Assert.Equal(1, Main.activeDisplay.myModelType)
                   Assert.True(Main.addHubTool.Visible)
                   Assert.Equal("Estuary", Main.projectForm.projectName)
                   Assert.True(Main.dataChanged)

                   ' Opening a saved model from the wizard, before the main window is on screen
                   Dim path As String = TempFile("cytanor-start-open")
                   ' A single rectangle dragged from (100,100) to (200,150) is the one drawn item
                   ' that the reopened model must contain.
                   Draw(Main.theRectangleTool, 100, 100, 200, 150)
                   ' The Save answer is queued first and types the path into the file dialog's
                   ' name box before clicking.
                   Ui.Click("Save", path)
                   Main.SaveAsToolStripMenuItem.PerformClick()
                   CloseProgram()
                   Ui.Answer(Of frmWizard0)(Sub(w)
                                                w.openRadio.Checked = True
                                                w.OK_Button.PerformClick()
                                            End Sub)
                   Ui.Click("Open", path)
                   Main.Show()
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.Equal(1, Main.activeDisplay.DrawnGraphics.Count)
                   ' The title is the file's name without its folder or ".ctm" extension.
                   Assert.Equal("cytanor-start-open", Main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheWizardWithoutAChoiceClosesTheProgram()
        Ui.Run(Sub()
                   CloseProgram()
                   ' The instance is held here so that the assertion checks the window that was
                   ' shown, not a later default instance.
                   Dim started As frmMain = Main
                   Ui.Answer(Of frmWizard0)(Sub(w) w.Close())
                   started.Show()
                   Assert.False(started.Visible)
               End Sub)
    End Sub

End Class
