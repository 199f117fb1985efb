''' <summary>
''' The running program as the tests drive it: the main window's default instance on the forms'
''' thread, started once, and a new model of a chosen type through File > New.
''' </summary>
Public Module Session

    Public ReadOnly Property Main() As frmMain
        Get
            Return CYTANOR.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' Queues the answers a user gives at start: the wizard as an expert, the model type named by
    ''' its radio button in dialogModelType, and closes the project information.
    ''' </summary>
    Public Sub AnswerStart(ByVal modelType As String)
        Ui.Answer(Of frmWizard0)(Sub(w)
                                     w.expertRadio.Checked = True
                                     w.OK_Button.PerformClick()
                                 End Sub)
        AnswerModelType(modelType)
        Ui.Answer(Of frmProjectInfo)(Sub(p) p.closeButton.PerformClick())
    End Sub

    Public Sub AnswerModelType(ByVal modelType As String)
        Ui.Answer(Of dialogModelType)(Sub(d)
                                          DirectCast(d.Controls.Find(modelType, True)(0), RadioButton).Checked = True
                                          d.OK_Button.PerformClick()
                                      End Sub)
    End Sub

    ''' <summary>
    ''' Starts the program once, then File > New with a model of this type (pictogram,
    ''' driverStressor, stateTransition or genericBoxArrow), saying No to saving changes.
    ''' </summary>
    Public Sub NewModel(ByVal modelType As String)
        If Not Main.Visible Then
            AnswerStart("pictogram")
            Main.Show()
        End If
        If Main.dataChanged Then Ui.Click("No")
        AnswerStart(modelType)
        Main.NewToolStripMenuItem.PerformClick()
    End Sub

End Module
