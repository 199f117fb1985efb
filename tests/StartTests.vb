<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub StartFillsPalettesAndRunsTheWizard()
        Ui.Run(Sub()
                   NewModel("driverStressor")
                   Assert.Equal(0, Ui.Unanswered)
                   Assert.True(Main.Enabled)
                   For Each palette As FlowLayoutPanel In {Main.EcosystemFlowLayout, Main.AnimalFlowLayout, Main.PlantFlowLayout, Main.AnthropogenicFlowLayout, Main.ProcessFlowLayout, Main.OtherFlowLayout}
                       Assert.NotEmpty(palette.Controls.OfType(Of ParentDragSource)())
                   Next
                   Assert.True(DirectCast(Main.EcosystemFlowLayout.Controls(0), ParentDragSource).isEcosystem)
                   Assert.Equal(1, Main.activeDisplay.myModelType)
                   Assert.True(Main.addHubTool.Visible)
               End Sub)
    End Sub

End Class
