Option Explicit On

''' <summary>
''' Search window over the shared icon data set. Closing it only hides it while the main window is
''' visible, so search state survives between uses.
''' </summary>
Public Class frmSearchResults

    ''' <summary>
    ''' Row indexes into the first table of the shared data set. Refine searches narrow this list,
    ''' and when it is empty the refine controls are disabled.
    ''' </summary>
    Private searchResults As List(Of Integer)

    Public Sub New()
        InitializeComponent()

        ' SearchDatabase reads tables by position, not by these names, so the order of tables in
        ' the data set matters.
        AllIconsTableAdapter.Fill(frmMain.NewIconDatabaseDataSet.AllIcons)
        ParentIconsTableAdapter.Fill(frmMain.NewIconDatabaseDataSet.ParentIcons)

        searchResults = New List(Of Integer)

    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'This will stop the window from closing and just hide it from the user instead.

        'uncheck menu item
        frmMain.SearchIconsWindowToolStripMenuItem.Checked = False

        'hide window
        Me.Hide()

        'cancel the close event
        If frmMain.Visible = True Then
            ' Cancel only while the main window is visible; otherwise the close goes ahead and the
            ' form can be torn down with the application.
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSearchResults_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            If searchResults.Count = 0 Then
                Label1.Enabled = False
                refineSearch.Enabled = False
                refineSearch.Enabled = False
            Else
                Label1.Enabled = True
                refineSearch.Enabled = True
                refineSearch.Enabled = True
            End If
        End If
    End Sub

    Private Sub frmSearchResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, newSearch.KeyDown, refineSearch.KeyDown, partialMatch.KeyDown
        'map standard shortcuts to menu item clicks
        Select Case e.KeyData
            Case Keys.Control Or Keys.N 'New
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.S 'Save
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.O 'Open
                frmMain.OpenToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.Z 'Undo
                frmMain.UndoToolStripMenuItem.PerformClick()
            Case Keys.Control Or Keys.Y 'Redo
                frmMain.RedoToolStripMenuItem.PerformClick()
            Case Else
                'do nothing
        End Select
    End Sub

    Private Sub newSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newSearch.Click
        Dim search As String
        search = searchTextbox.Text

        If search Is Nothing Then Return

        Me.SearchDatabase(search, True)
    End Sub

    Private Sub searchTextbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles searchTextbox.KeyDown

        'if enter was pressed, begin search
        If e.KeyValue = Keys.Enter Then
            Dim search As String
            search = searchTextbox.Text

            If search Is Nothing Then Return

            Me.SearchDatabase(search, True)
        End If

        ' Forward the key so the main window's shortcuts still work while typing in the box.
        frmSearchResults_KeyDown(sender, e)
    End Sub

    Private Sub refineSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refineSearch.Click
        Dim search As String
        search = refineTextBox.Text

        If search Is Nothing Then Return

        Me.SearchDatabase(search, False)
    End Sub

    Private Sub refineTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles refineTextBox.KeyDown

        'if enter was pressed, begin search
        If e.KeyValue = Keys.Enter Then
            Dim search As String
            search = refineTextBox.Text

            If search Is Nothing Then Return

            Me.SearchDatabase(search, False)
        End If

        frmSearchResults_KeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' searchText is ByRef, so the caller's variable gets the lowercased, trimmed and possibly
    ''' space-padded text. newSearch True starts from every row; False filters only the previous
    ''' results.
    ''' </summary>
    Public Sub SearchDatabase(ByRef searchText As String, ByVal newSearch As Boolean)
        Dim idIndex As Integer
        Dim imageIndex As Integer
        Dim nameIndex As Integer
        Dim parentIndex As Integer
        Dim currTable As DataTable
        Dim currRow As DataRow
        Dim searchLabel As Label

        'for parent database
        Dim parentTable As DataTable
        Dim parentNameIndex As Integer
        Dim tabIDIndex As Integer

        Dim newResults As New List(Of Integer)
        'clear display, letting go of the old results and their images
        While resultsPanel.Controls.Count > 0
            If resultsPanel.Controls(0).BackgroundImage IsNot Nothing Then resultsPanel.Controls(0).BackgroundImage.Dispose()
            resultsPanel.Controls(0).Dispose()
        End While
        resultsPanel.Controls.Clear()

        'pre-process the search text
        searchText = searchText.ToLower()
        searchText = searchText.Trim()

        'create label to display search term(s)
        searchLabel = New Label
        searchLabel.Text = searchText
        searchLabel.AutoSize = True

        'if not allowed to partially match, add a space before and after term so that
        'it will match words rather than letter sequences
        If partialMatch.Checked = False Then
            ' Example: " rat " does not match " invertebrate " but does match " brown rat ". A
            ' multi-word term matches only as a whole phrase.
            searchText = " " + searchText + " "
        End If

        'get tables and columns
        currTable = frmMain.NewIconDatabaseDataSet.Tables.Item(0)
        parentTable = frmMain.NewIconDatabaseDataSet.Tables.Item(2)

        'loop through all rows and search for matches
        Dim relationName As String = frmMain.NewIconDatabaseDataSet.Relations(0).RelationName

        idIndex = currTable.Columns.IndexOf("IconID")
        nameIndex = currTable.Columns.IndexOf("IconName")
        parentIndex = currTable.Columns.IndexOf("ParentIconID")
        imageIndex = currTable.Columns.IndexOf("Image")

        parentNameIndex = parentTable.Columns.IndexOf("ParentName")
        tabIDIndex = parentTable.Columns.IndexOf("TabID")

        Dim newIconID As Integer = 0

        Dim row As Integer = -1

        If newSearch = True Then
            searchResults.Clear()
            ' Seeds every row index from 0 to Count - 1, e.g. 3 rows give 0, 1, 2. An empty table
            ' gives no candidates.
            While row <= currTable.Rows.Count - 2
                row += 1
                searchResults.Add(row)
            End While

            'clear refine search text
            refineTextBox.Text = " "

            'clear previous search stuff
            searchOnPanel.Controls.Clear()

            'add new search string
            searchOnPanel.Controls.Add(searchLabel)
        Else
            searchOnPanel.Controls.Add(searchLabel)
        End If

        For i As Integer = 0 To searchResults.Count - 1

            row = searchResults.Item(i)
            currRow = currTable.Rows.Item(row)

            'check to see if compare string is in the search text
            Dim isMatch As Boolean = False
            Dim parentRow As DataRow = currRow.GetParentRow(relationName, DataRowVersion.Original)
            Dim compString As String

            'pre-process the strings to improve search results
            compString = CType(currRow.Item(nameIndex), String)
            compString = compString.ToLower()
            compString = compString.Trim()
            ' Padding both ends lets a whole-word term match at the start or end of the name too.
            compString = " " + compString + " "

            'none of the characters can be removed
            If compString.Contains(searchText) Then
                isMatch = True
            Else
                ' The icon's own name is tried first; the parent group name is checked only when
                ' that fails.
                compString = CType(parentRow.Item(parentNameIndex), String)
                compString = compString.ToLower()
                compString = compString.Trim()
                compString = " " + compString + " "

                If compString.Contains(searchText) Then
                    isMatch = True
                End If
            End If

            'was a match, add icon to panel
            If isMatch = True Then
                Dim iconDragSource As New ChildDragSource

                Dim iconImageByte() As Byte = CType(currRow.Item(imageIndex), Byte())
                Dim tempImage As Image = Nothing
                frmMain.Byte2Image(tempImage, iconImageByte)
                iconDragSource.BackgroundImage = tempImage
                ' newIconID counts only matches, so names run iconDragSource0, iconDragSource1,
                ' and so on within one result set.
                iconDragSource.Name = "iconDragSource" + CType(newIconID, String)

                newIconID = newIconID + 1

                ' A parent TabID of 1 marks the icon as an ecosystem icon.
                If parentRow.Item(tabIDIndex) = 1 Then
                    iconDragSource.isEcosystem = True
                Else
                    iconDragSource.isEcosystem = False
                End If

                iconDragSource.Text = CStr(currRow.Item(nameIndex))
                Me.iconToolTip.SetToolTip(iconDragSource, iconDragSource.Text)

                resultsPanel.Controls.Add(iconDragSource)
                ' Matching row indexes become the candidate list for the next refine.
                newResults.Add(row)
            End If
        Next

        'if there are no matching results
        If resultsPanel.Controls.Count = 0 Then
            noneFoundLabel.Text = "No Matching Results"
            noneFoundLabel.Visible = True
            ' Clearing the results keeps refine disabled until a new search finds something.
            searchResults.Clear()

            Label1.Enabled = False
            refineSearch.Enabled = False
            refineTextBox.Enabled = False

        Else
            ' On success the label shows the number of matches rather than a message.
            noneFoundLabel.Text = newResults.Count.ToString()
            noneFoundLabel.Visible = True
            searchResults = newResults

            Label1.Enabled = True
            refineSearch.Enabled = True
            refineTextBox.Enabled = True
        End If
    End Sub

    Private Sub searchTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchTextbox.TextChanged
        'no automatic searching for each typed letter, because it gives bad results
        'unless "partial results" is selected.
    End Sub
End Class
