Imports System.IO
Imports System.Reflection

Public NotInheritable Class frmAbout

    ''' <summary>
    ''' KeyData must equal the combination exactly, so Ctrl+N runs New but Ctrl+Shift+N matches
    ''' nothing; each match clicks the main form's menu item, as if the keys were pressed there.
    ''' </summary>
    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Control Or Keys.N
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.S
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.O
                frmMain.OpenToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.Z
                frmMain.UndoToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.Y
                frmMain.RedoToolStripMenuItem.PerformClick()
        End Select
    End Sub

#Region "Form Load Event"

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ApplicationTitle As String

        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Initialize all of the text displayed on the About Box.
        LabelProductName.Text = "Conceptual Ecological Model Construction Assistance Toolbox"
        ' The version is read from the running assembly's metadata and shown after the "Version: "
        ' prefix.
        LabelVersion.Text = String.Format("Version: {0}", My.Application.Info.Version.ToString)
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCompanyName.Text = "Developed By SELLANO Applied Sciences Group (ZENRITRA)"
    End Sub

#End Region

#Region "Control Events"
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

#End Region

End Class
