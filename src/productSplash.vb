Partial Public Class productSplash
    ''' <summary>
    ''' The designer text is a format template; minor is zero-padded, so version 2.5 shows "2.05".
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set up the dialog text at runtime according to the application's assembly information. 
        Me.Version.Text = System.String.Format(Me.Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        Me.Copyright.Text = "Copyright © SELLANO 2011"
    End Sub

End Class
