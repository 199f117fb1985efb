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

    ''' <summary>
    ''' A mouse event on the active display, as a user's press, move or release raises it.
    ''' </summary>
    Public Sub Mouse(ByVal handler As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Ui.Raise(Main.activeDisplay, handler, New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' A press and release at one point of the active display.
    ''' </summary>
    Public Sub Press(ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        Mouse("OnMouseDown", x, y, button)
        Mouse("OnMouseUp", x, y, button)
    End Sub

    ''' <summary>
    ''' Answers the next dialogText (a hub's or a hub type's name).
    ''' </summary>
    Public Sub Named(ByVal name As String)
        Ui.Answer(Of dialogText)(Sub(d)
                                     d.TextBox1.Text = name
                                     d.OK_Button.PerformClick()
                                 End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next dialogChangeText (a label's or a hub's text).
    ''' </summary>
    Public Sub AnswerText(ByVal text As String)
        Ui.Answer(Of dialogChangeText)(Sub(t)
                                           t.inputTextBox.Text = text
                                           t.OK_Button.PerformClick()
                                       End Sub)
    End Sub

    ''' <summary>
    ''' Chooses a display's tab and clicks it, as a user does.
    ''' </summary>
    Public Sub SelectDisplay(ByVal index As Integer)
        Main.visualWindow.SelectedIndex = index
        Ui.Raise(Main.visualWindow, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks "&lt;Add New Display&gt;" and chooses the new display's model type.
    ''' </summary>
    Public Sub AddDisplay(ByVal modelType As String)
        AnswerModelType(modelType)
        SelectDisplay(Main.visualWindow.TabCount - 1)
    End Sub

    ''' <summary>
    ''' A 40x20 image file, red in its top-left 10x10 corner, blue elsewhere.
    ''' </summary>
    Public Function ImageFile() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "cytanor-icon.png")
        Using b As New Bitmap(40, 20), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.Blue)
            g.FillRectangle(Brushes.Red, 0, 0, 10, 10)
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ' Clicks a toolbar tool unless it is already down, as a user picks a tool.
    Public Sub Pick(ByVal tool As ToolStripButton)
        If Not tool.Checked Then tool.PerformClick()
    End Sub

    ' A left-button gesture on the active display through x, y pairs: press at the first point,
    ' move through the rest, release at the last.
    Public Sub Drag(ByVal ParamArray xy() As Integer)
        Dim n As Integer = xy.Length - 2
        For i As Integer = 0 To n Step 2
            Mouse(If(i = 0, "OnMouseDown", "OnMouseMove"), xy(i), xy(i + 1))
        Next
        Mouse("OnMouseUp", xy(n), xy(n + 1))
    End Sub

    ' Draws with a tool and returns the new item's ID.
    Public Function Draw(ByVal tool As ToolStripButton, ByVal ParamArray xy() As Integer) As Integer
        Pick(tool)
        Drag(xy)
        Return Main.activeDisplay.drawingOrderItem.LastOrDefault()
    End Function

    ' Types red, green and blue into Mono's colour dialog and clicks OK. Its window is Mono's own
    ' type, so it is found as the open modal window.
    Public Sub AnswerColor(ByVal c As Color)
        Ui.Answer(Of Form)(Sub(any)
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().First(Function(x) x.Modal)
                               Dim boxes = Ui.FindAll(Of TextBox)(f).OrderBy(Function(b) b.Left * 1000 + b.Top).Skip(3).ToList()
                               For i As Integer = 0 To 2
                                   Ui.Raise(boxes(i), "OnKeyPress", New KeyPressEventArgs("0"c))
                                   boxes(i).Text = {c.R, c.G, c.B}(i).ToString()
                               Next
                               Ui.FindAll(Of Button)(f).First(Function(b) b.Text = "OK").PerformClick()
                           End Sub)
    End Sub

    ' A path in the temporary folder for a model file, with no file there yet.
    Public Function TempFile(ByVal name As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), name & ".ctm")
        IO.File.Delete(path)
        Return path
    End Function

End Module
