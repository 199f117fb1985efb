''' <summary>
''' The start-up wizard. frmMain.startFromWizard reads the checked radio button after ShowDialog
''' returns; closing the window any way other than OK sets frmMain.shutMeDown.
''' </summary>
Public Class frmWizard0

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Closed without choosing (the close box or Alt+F4), so the program is to shut down.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            frmMain.shutMeDown = True
        End If
        MyBase.OnFormClosing(e)
    End Sub

End Class
