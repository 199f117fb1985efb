''' <summary>
''' Everything saved in a .ctm file and kept in each undo/redo state. Model2Class fills it from the
''' running program, class2Model writes it back.
''' </summary>
<Serializable()> Public Class ModelData
    Implements IDisposable

    Public DisplayData As List(Of visualDisplayData)
    Public CustomHubList As List(Of String)
    Public HubTypes As SortedList(Of String, BoxArrowHubType)
    Public Defaults As theDefaults
    Public DocumentationText As String
    Public WhichWizard As Integer
    Public WizardChecks As Integer(,)
    Public ProjectName As String
    Public ProjectLocation As String
    Public ProjectStakeholders As String
    Public ProjectDevelopers As String

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me.DisplayData IsNot Nothing Then
                    For Each myDisplay As visualDisplayData In Me.DisplayData
                        myDisplay.Dispose()
                    Next
                End If
                If Me.HubTypes IsNot Nothing Then
                    For Each key As String In Me.HubTypes.Keys
                        Me.HubTypes.Item(key).Dispose()
                    Next
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
