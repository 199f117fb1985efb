''' <summary>
''' Lets the user pick a hub type for the model in the main form's selected tab, plus a different
''' type to replace it with. The list comes from the main form's per-model hub lists. For the custom
''' box-arrow model, a "&lt;New Type&gt;" entry lets the user name, register and style a new hub
''' type. That type is added to the shared type table and to that model's list before the dialog
''' closes with OK.
''' </summary>
Public Class dialogHubType

    Public Sub New()

        InitializeComponent()

        Dim i As Integer
        ' The selected tab's first control must be a visualDisplay or the cast throws; its model
        ' type picks which hub list is shown.
        Dim tempTabDisp As visualDisplay = CType(frmMain.visualWindow.SelectedTab.Controls(0), visualDisplay)
        i = tempTabDisp.myModelType    'caches the modeltype for this form

        Dim selModelHubList As List(Of String) = frmMain.ModelHubs(i)
        For Each s As String In selModelHubList
            Me.hubTypeList.Items.Add(s)
        Next
        ' Only the custom box-arrow model gets the "<New Type>" entry, and it is added after every
        ' existing type, so it sits last.
        If i = frmMain.custBoxArrowIndex Then
            Me.hubTypeList.Items.Add("<New Type>")
        End If
        ' Needs at least one item, since index 0 on an empty list throws; setting it also raises
        ' SelectedIndexChanged, which fills the replacement list.
        Me.hubTypeList.SelectedIndex = 0

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Any other selection needs no work here and falls through to close with OK.
        If Me.hubTypeList.Items(Me.hubTypeList.SelectedIndex) = "<New Type>" Then

            Dim myNewType As New BoxArrowHubType

            Using dt As New dialogText
                dt.Text = "Name of New Box Type"
                dt.ShowDialog()
                ' Cancelling, or a name that sorts at or before a single space (an empty name, for
                ' one), ends without creating anything.
                If dt.DialogResult <> Windows.Forms.DialogResult.OK Or StrComp(dt.TextBox1.Text, " ") < 1 Then
                    Exit Sub
                End If
' Re-prompts until the name is not already a key in the shared hub type table or the user gives
' up, so the Add below cannot hit a duplicate key.
STARTLOOP:      'to ensure that no conflicts occur
                If frmMain.HubTypes.Keys.Contains(dt.TextBox1.Text) Then
                    MsgBox("Hub of this type is already defined by user or program!  Please rename.", MsgBoxStyle.Exclamation, "Warning")
                    dt.ShowDialog()
                    If dt.DialogResult <> Windows.Forms.DialogResult.OK Or StrComp(dt.TextBox1.Text, " ") < 1 Then
                        Exit Sub
                    End If
                    GoTo STARTLOOP
                End If
                myNewType.MyType = dt.TextBox1.Text.Clone

                ' Registered before the properties dialog opens, so a cancel there must undo this
                ' by removing the key and disposing the type.
                frmMain.HubTypes.Add(myNewType.MyType, myNewType)
                myNewType.BackColor = System.Drawing.Color.White
                myNewType.BorderColor = Color.Black
                myNewType.BorderStyle = 0
                myNewType.BorderWidth = 1
                myNewType.Font = New System.Drawing.Font("Tahoma", 12, FontStyle.Regular)
                myNewType.TextColor = Color.Black
                myNewType.Shape = BoxArrowHubType.HubShape.Rectangle

                Using p As New frmHubProperties(myNewType)
                    p.ShowDialog()
                    If p.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        'discarding the hub type
                        frmMain.HubTypes.Remove(myNewType.MyType)
                        myNewType.Dispose()
                        Exit Sub
                    Else
                        'accepted the hub type, now add it to the list
                        Me.hubTypeList.Items.Insert(0, myNewType.MyType.Clone)
                        Me.hubTypeList.SelectedIndex = 0
                        frmMain.ModelHubs(frmMain.custBoxArrowIndex).Add(CStr(myNewType.MyType.Clone))
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                        Exit Sub
                    End If
                End Using
            End Using
        End If

        'should get to here for all scenarios other than <New Type> item having been selected
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        Exit Sub


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Offers every type except the selected one; e.g. with items A, B, C and B selected, the
    ''' replacement list is A, C with A selected.
    ''' </summary>
    Private Sub hubTypeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hubTypeList.SelectedIndexChanged
        Me.replaceWithBox.Items.Clear()
        Dim i As Integer
        For i = 0 To Me.hubTypeList.Items.Count - 1
            If Me.hubTypeList.SelectedIndex <> i Then
                Me.replaceWithBox.Items.Add(Me.hubTypeList.Items(i))
            End If
        Next i
        If Me.replaceWithBox.Items.Count > 0 Then
            Me.replaceWithBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub dialogHubType_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Integer
        Dim tempTabDisp As visualDisplay = CType(frmMain.visualWindow.SelectedTab.Controls(0), visualDisplay)
        i = tempTabDisp.myModelType    'caches the modeltype for this form
        ' With a single type and a model other than custom box-arrow there is nothing to choose,
        ' so the dialog closes itself with OK as soon as it becomes visible.
        If Me.hubTypeList.Items.Count = 1 And i <> frmMain.custBoxArrowIndex Then       'revised to allow adding <New Type> to project where there are currently no CUSTOM  box types
            'if the dialog being displayed is for a model that doesn't deal with cause/effect codes and that sort of thing
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
