Imports System.Security.Cryptography

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'The lists and tool windows the rest of the program uses
        recentIcons = New List(Of ChildDragSource)
        recentNames = New List(Of String)
        HubTypes = New SortedList(Of String, BoxArrowHubType)
        activeIDList = New List(Of Integer)
        graphicsForm = New frmGraphicsProperties
        recentForm = New frmRecentIcons
        searchForm = New frmSearchResults
        projectForm = New frmProjectInfo
        documentWindow = New frmMaindoc
        wizardChecklist = New frmWizardChecklist
        'The generic box-arrow model type, after pictogram (0), driver/stressor (1) and state transition (2)
        custBoxArrowIndex = 3

        'Drawing defaults that new shapes, lines and connections copy: black 1-pixel solid lines
        shapeBorderColor = Color.Black
        shapeBorderWidth = 1
        shapeFillColor = Color.Transparent
        shapeFillStyle = FillType.NONE
        lineColor = Color.Black
        lineWidth = 1
        bacDefColor = Color.Black
        bacDefWidth = 1
        m_SelectionPen = New Pen(Color.Black)
        m_SelectionPen.DashStyle = Drawing2D.DashStyle.Dot
        graphMinSize = 5

        ClearMe(True)

        'One palette tile per category icon, on the tab of its TabID
        Dim palettes() As FlowLayoutPanel = {EcosystemFlowLayout, AnimalFlowLayout, PlantFlowLayout, AnthropogenicFlowLayout, ProcessFlowLayout, OtherFlowLayout}
        Me.ParentIconsTableAdapter.Fill(Me.NewIconDatabaseDataSet.ParentIcons)
        For Each dr As DataRow In Me.NewIconDatabaseDataSet.ParentIcons.Rows
            Dim tileImage As Image = Nothing
            Byte2Image(tileImage, TryCast(dr("ParentImage"), Byte()))
            Dim tile As New ParentDragSource
            tile.BackgroundImage = tileImage
            tile.parentID = CInt(dr("ParentIconID"))
            tile.isEcosystem = (CInt(dr("TabID")) = 1)
            ' ParentDragSource cuts the last six characters off for the dropped icon's name.
            tile.Text = CStr(dr("ParentName")) & "_icons"
            iconToolTip.SetToolTip(tile, CStr(dr("ParentName")))
            palettes(CInt(dr("TabID")) - 1).Controls.Add(tile)
        Next

        StartWizardOrShutDown()
    End Sub

    ''' <summary>
    ''' The start-up wizard, then the new model's first state; closing the wizard without a
    ''' choice (shutMeDown) closes the program. md holds the cleared model first, since the
    ''' wizard's project information may already mark a change.
    ''' </summary>
    Private Sub StartWizardOrShutDown()
        Model2Class()
        startFromWizard()
        If shutMeDown Then
            Me.Close()
        Else
            Model2Class()
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SaveCancelled() Then
            e.Cancel = True
            Exit Sub
        End If
        ' The tool windows only hide while the main window is visible, so they close after it.
        Me.Hide()
        For Each OFrm As Form In New List(Of Form)(My.Application.OpenForms.Cast(Of Form)())
            If OFrm IsNot Me Then OFrm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Asks to save changes first (KeepChangedData). True when the user cancelled, there or in the
    ''' save dialog.
    ''' </summary>
    Private Function SaveCancelled() As Boolean
        Select Case FileManagement.KeepChangedData(Me, dataChanged)
            Case 0
                SaveToolStripMenuItem.PerformClick()
                Return dataChanged
            Case 2
                Return True
        End Select
        Return False
    End Function

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        If SaveCancelled() Then Exit Sub
        ClearMe(True)
        StartWizardOrShutDown()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If SaveCancelled() Then Exit Sub
        openModelDialog.Title = "Open CYTANOR Model Document"
        openModelDialog.Filter = "CTM Documents (*.ctm)|*.ctm"
        openModelDialog.FileName = ""
        If openModelDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            ' Opening was the start-up wizard's choice: back to the wizard.
            If isOpening Then startFromWizard()
            Exit Sub
        End If
        ClearMe(True)
        OpenFromPath(openModelDialog.FileName)
        ' As after the start-up wizard: a file that could not be read leaves the cleared model.
        Model2Class()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If fullFileName Is Nothing Then
            SaveAsToolStripMenuItem.PerformClick()
            Exit Sub
        End If
        Model2Class()
        If FileManagement.Serialize(fullFileName, md) Then
            dataChanged = False
            Me.Text = fileName
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        saveModelDialog.Title = "Save CYTANOR Model Document"
        saveModelDialog.Filter = "CTM Documents (*.ctm)|*.ctm"
        saveModelDialog.FileName = fileName
        If saveModelDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        fullFileName = saveModelDialog.FileName
        fileName = IO.Path.GetFileNameWithoutExtension(fullFileName)
        SaveToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        RestoreState(undoStates, undoModifiedForms, undoModifiedTabs, redoStates, redoModifiedForms, redoModifiedTabs)
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        RestoreState(redoStates, redoModifiedForms, redoModifiedTabs, undoStates, undoModifiedForms, undoModifiedTabs)
    End Sub

    ''' <summary>
    ''' Undo or Redo: rebuilds the model from the last state of one set of lists and keeps the
    ''' current model on the other set.
    ''' </summary>
    Private Sub RestoreState(ByVal states As List(Of ModelData), ByVal forms As List(Of Form), ByVal tabs As List(Of Integer), ByVal keepStates As List(Of ModelData), ByVal keepForms As List(Of Form), ByVal keepTabs As List(Of Integer))
        If states.Count = 0 Then Exit Sub
        Dim last As Integer = states.Count - 1
        keepStates.Add(md)
        keepForms.Add(forms(last))
        keepTabs.Add(tabs(last))
        md = states(last)
        states.RemoveAt(last)
        forms.RemoveAt(last)
        tabs.RemoveAt(last)
        class2Model()
        signalUnsaved(False, Me, 0)
        UndoToolStripMenuItem.Enabled = undoStates.Count > 0
        RedoToolStripMenuItem.Enabled = redoStates.Count > 0
    End Sub

    Private Sub ProjectInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectInformationToolStripMenuItem.Click
        If ProjectInformationToolStripMenuItem.Checked = True Then
            projectForm.Show()
        Else
            projectForm.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Pressing a palette tile's panel, a tab or anywhere outside the display drops the active tool;
    ''' a press on the menu bar keeps the tool and the selection, which the Edit menu acts on.
    ''' </summary>
    Private Sub outsideDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AnimalFlowLayout.MouseDown, AnthropogenicFlowLayout.MouseDown, EcosystemFlowLayout.MouseDown, OtherFlowLayout.MouseDown, PlantFlowLayout.MouseDown, ProcessFlowLayout.MouseDown, Panel2.MouseDown, frmMainMenu.MouseDown, iconInsertLabel.MouseDown, iconTabControl.MouseDown, searchIconLabel.MouseDown, searchTextBox.MouseDown, visualWindow.MouseDown
        If sender IsNot frmMainMenu Then ClearToolBar()
    End Sub

End Class
