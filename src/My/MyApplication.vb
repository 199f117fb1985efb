' Reports an unhandled exception, then offers a single recovery save of frmMain.md to a file the
' user picks. Setting frmMain.isCrashing before the save dialog makes any later unhandled
' exception return at once, so the prompts are not repeated.
Namespace My
    ''' <summary>
    ''' Application Events Class
    ''' </summary>
    Partial Class MyApplication

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            If frmMain.isCrashing = True Then Exit Sub
            MsgBox("I'm sorry.  CYTANOR has encountered an unexpected error and needs to close.  Please report this bug to bugreports@modeltool.example", , "Error!")
            Try
                frmMain.isCrashing = True
                MsgBox("CYTANOR has detected you have not yet saved your work, and will attempt to allow you to do so.  It is STRONGLY recommended you use a new file name, and not save over existing work.")
                frmMain.saveModelDialog.Title = "Save CYTANOR Model Document"
                frmMain.saveModelDialog.Filter = "CTM Documents (*.ctm)|*.ctm"
                frmMain.saveModelDialog.FileName = "Recovery_Attempt"
                ' Cancelling returns with isCrashing still True, so no further prompts appear.
                If frmMain.saveModelDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                frmMain.fullFileName = frmMain.saveModelDialog.FileName
                ' An empty name falls back to "defaultSave".
                If frmMain.fullFileName = "" Then frmMain.fullFileName = "defaultSave"

                FileManagement.Serialize(frmMain.fullFileName, frmMain.md)
            Catch
                MsgBox("I'm sorry.  The attempted recovery save was unsuccessful.")
            End Try

        End Sub
    End Class

End Namespace
