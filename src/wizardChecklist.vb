''' <summary>
''' Holds the wizard checklist state as a 7 by 10 grid of 0 and 1 values and keeps a copy of the
''' starting grid as a template. Writes through the indexer raise ChecksChanged. DumpMe pushes the
''' grid into the CheckedListBox on each tab page of the wizard form while IsLoading is True.
''' </summary>
<Serializable()> Public Class wizardChecklist
    ''' <summary>
    ''' In each row, the leading zeros of the starting grid mark the checkbox positions that DumpMe
    ''' syncs. Row 3 starts 0, 0, 1, so only items 0 and 1 on page 3 are touched.
    ''' </summary>
    Private mChecks As Integer(,) = New Integer(,) {{0, 0, 0, 1, 1, 1, 1, 1, 1, 1}, {0, 0, 0, 1, 1, 1, 1, 1, 1, 1}, _
     {0, 0, 0, 0, 1, 1, 1, 1, 1, 1}, {0, 0, 1, 1, 1, 1, 1, 1, 1, 1}, {0, 0, 0, 0, 1, 1, 1, 1, 1, 1}, {0, 0, 0, 0, 0, 1, 1, 1, 1, 1}, {0, 0, 0, 0, 0, 0, 0, 0, 1, 1}}
    ''' <summary>
    ''' Field initializers run in declaration order, so mChecks already holds the starting grid when
    ''' this copy is taken. ClearAll restores from it, and DumpMe uses it as the loop bound.
    ''' </summary>
    Private originalMatrix As Integer(,) = CType(frmMain.CloneMe(mChecks), Integer(,))
    Private mIsLoading As Boolean = False

    Default Public Property theChecks(ByVal Page As Integer, ByVal whichCheck As Integer) As Integer
        Get
            Return mChecks(Page, whichCheck)
        End Get
        Set(ByVal value As Integer)
            mChecks(Page, whichCheck) = value
            ' While mIsLoading is True, for example during DumpMe, handlers receive doUpdate as
            ' False.
            RaiseEvent ChecksChanged(Not mIsLoading)
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the live array, and the setter swaps the reference. Neither one raises
    ''' ChecksChanged.
    ''' </summary>
    Public Property AllChecks() As Integer(,)
        Get
            Return mChecks
        End Get
        Set(ByVal value As Integer(,))
            mChecks = value
        End Set
    End Property
    Public Property IsLoading() As Boolean
        Get
            Return mIsLoading
        End Get
        Set(ByVal value As Boolean)
            mIsLoading = value
        End Set
    End Property
    Public Sub DumpMe()
        mIsLoading = True
        Dim checklistPage As TabPage
        Dim cbBox As New CheckedListBox
        For currentPage As Integer = 0 To frmMain.wizardChecklist.TabControl1.TabPages.Count - 1
            checklistPage = frmMain.wizardChecklist.TabControl1.TabPages(currentPage)
            For Each Ctl As Control In checklistPage.Controls
                ' This compares the exact type name, so a control derived from CheckedListBox is
                ' not matched. If a page has several matches, the last one wins.
                If Ctl.GetType.ToString = "System.Windows.Forms.CheckedListBox" Then
                    cbBox = CType(Ctl, CheckedListBox)
                End If
            Next
            Dim iInt As Integer
            iInt = 0
            ' The loop stops at the first 1 in the starting row. Row 6 has eight leading zeros, so
            ' items 0 through 7 are set.
            Do While originalMatrix(currentPage, iInt) = 0
                If mChecks(currentPage, iInt) = 1 Then
                    cbBox.SetItemChecked(iInt, True)
                Else
                    cbBox.SetItemChecked(iInt, False)
                End If
                iInt += 1
            Loop
        Next
        frmMain.wizardChecklist.wizardChecks.mChecks = mChecks
        frmWizardChecklist.Invalidate()
        mIsLoading = False
    End Sub

    Public Sub ClearAll()
        ' Like MarkAll, this replaces the values without raising ChecksChanged.
        mChecks = CType(frmMain.CloneMe(originalMatrix), Integer(,))
    End Sub
    Public Sub MarkAll()
        ' This sets every cell to 1, including cells whose starting value is 1, which DumpMe never
        ' syncs.
        For i As Integer = mChecks.GetLowerBound(0) To mChecks.GetUpperBound(0)
            For j As Integer = mChecks.GetLowerBound(1) To mChecks.GetUpperBound(1)
                mChecks.SetValue(1, i, j)
            Next
        Next
    End Sub

    Public Event ChecksChanged(ByVal doUpdate As Boolean)

End Class
