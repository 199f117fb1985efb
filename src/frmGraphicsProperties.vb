''' <summary>
''' Keeps a tool window of drawing properties in step with the main form. Each control edits a
''' default held on frmMain, which new items use, and also the selected item in
''' frmMain.activeDisplay.DrawnGraphicsInfo when there is one; after an item changes, the display is
''' refreshed and signalUnsaved marks the document. FillSelection loads a selected item's values
''' into the controls and the defaults, and FillDefault loads the defaults back into the controls.
''' Both set control values from code, which raises the change handlers, so most of those handlers
''' compare with the item before writing to it. Closing only hides the window while the main form is
''' visible, and a menu check mark follows its visibility.
''' </summary>
Public Class frmGraphicsProperties

    ''' <summary>
    ''' Closing hides the window and cancels the close, so the same instance can be shown again from
    ''' the menu; once the main form is no longer visible the close is not cancelled.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        frmMain.GraphicsDefaultsToolStripMenuItem.Checked = False
        Me.Hide()
        If frmMain.Visible Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the menu check mark equal to Visible however the window was shown or hidden, and gives
    ''' focus back to the main form on every change, including right after showing.
    ''' </summary>
    Private Sub frmGraphicsProperties_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then
            frmMain.GraphicsDefaultsToolStripMenuItem.Checked = False
        Else
            frmMain.GraphicsDefaultsToolStripMenuItem.Checked = True
        End If
        frmMain.Focus()
    End Sub

    ''' <summary>
    ''' KeyData holds the key together with its modifiers, so each case matches only the exact
    ''' Control combination (Ctrl+Shift+S matches nothing); a match clicks the main form's menu
    ''' item, so these shortcuts work while the form or one of the listed controls has focus.
    ''' </summary>
    Private Sub frmGraphicsProperties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, shapeBorderStyleC.KeyDown, shapeBorderWidthC.KeyDown, shapeFillStyleC.KeyDown, lineStyleC.KeyDown, lineWidthBoxC.KeyDown, lineStartC.KeyDown, lineEndC.KeyDown
        Select Case e.KeyData
            Case Keys.N Or Keys.Control
                frmMain.NewToolStripMenuItem.PerformClick()
            Case Keys.S Or Keys.Control
                frmMain.SaveToolStripMenuItem.PerformClick()
            Case Keys.O Or Keys.Control
                frmMain.OpenToolStripMenuItem.PerformClick()
            Case Keys.Z Or Keys.Control
                frmMain.UndoToolStripMenuItem.PerformClick()
            Case Keys.Y Or Keys.Control
                frmMain.RedoToolStripMenuItem.PerformClick()
        End Select
    End Sub

    Private Sub shapeBorderColorC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeBorderColorC.Click
        Dim Dialog As New ColorDialog
        ' AndAlso stops the selection tests from touching activeDisplay when it is Nothing; with
        ' no selected shape the dialog starts from the default color.
        If frmMain.activeDisplay IsNot Nothing AndAlso frmMain.activeDisplay.selectedType = SelectedType.SHAPE And frmMain.activeDisplay.selectedItem > -1 Then
            Dialog.Color = frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeColor
        Else
            Dialog.Color = frmMain.shapeBorderColor
        End If
        ' Cancel leaves the swatch, the default and the item as they were.
        If Dialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        shapeBorderColorC.BackColor = Dialog.Color
        frmMain.shapeBorderColor = Dialog.Color
        ' The default is already stored, so with no display open only the new-item setting
        ' changes.
        If frmMain.activeDisplay Is Nothing Then Exit Sub

        If frmMain.activeDisplay.selectedType = SelectedType.SHAPE And frmMain.activeDisplay.selectedItem > -1 Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeColor = Dialog.Color
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' The shape's style is written only when the user closes the list or releases a key in it (the
    ''' arrow keys change the style without opening the list), and only if it differs. Setting
    ''' SelectedIndex from code in FillSelection or FillDefault therefore never changes the item or
    ''' marks the document unsaved.
    ''' </summary>
    Private Sub shapeBorderStyleC_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles shapeBorderStyleC.DropDownClosed, shapeBorderStyleC.KeyUp
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        ' And binds tighter than AndAlso, so the DrawnGraphicsInfo lookup runs only after both
        ' selection tests pass; the inequality test keeps an unchanged style from marking the
        ' document unsaved.
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE AndAlso frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeStyle <> shapeBorderStyleC.SelectedIndex Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeStyle = shapeBorderStyleC.SelectedIndex
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
    End Sub

    Private Sub shapeBorderStyleC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles shapeBorderStyleC.SelectedIndexChanged
        ' Only the default is written here; the item itself is updated by the DropDownClosed/KeyUp
        ' handler above.
        frmMain.shapeBorderStyle = shapeBorderStyleC.SelectedIndex
        ' Index 5 forces the width to zero, and that assignment raises
        ' shapeBorderWidthC_ValueChanged, which also writes the zero to a selected shape of
        ' another width. FillSelection and FillDefault assign the width right after the style, so
        ' the control ends on the item's width or the default width.
        If shapeBorderStyleC.SelectedIndex = 5 Then
            shapeBorderWidthC.Value = 0
        End If

    End Sub

    Private Sub shapeBorderWidthC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeBorderWidthC.ValueChanged
        frmMain.shapeBorderWidth = shapeBorderWidthC.Value
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        ' This handler also runs for widths set from code (FillSelection, FillDefault, the style
        ' handler), so the inequality test is what stops an unchanged width from rewriting the
        ' item and marking the document unsaved.
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE AndAlso frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeWidth <> shapeBorderWidthC.Value Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeWidth = shapeBorderWidthC.Value
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Handled only on DropDownClosed, so a SelectedIndex set by FillSelection or FillDefault
    ''' neither reaches the item nor changes which fill controls are enabled. The swatches hold what
    ''' each style shows: NONE clears both, SOLIDCOLOR keeps only the color, IMAGE only the texture.
    ''' </summary>
    Private Sub shapeFillStyleC_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeFillStyleC.DropDownClosed
        frmMain.shapeFillStyle = shapeFillStyleC.SelectedIndex
        Select Case shapeFillStyleC.SelectedIndex
            Case FillType.NONE
                shapeFillColorC.Enabled = False
                shapeTextureC.Enabled = False
                fillColorLabel.Enabled = False
                fillTextureLabel.Enabled = False
                frmMain.shapeFillColor = Color.Transparent
                frmMain.shapeFillTexture = Nothing
                shapeFillColorC.BackColor = Color.Transparent
                shapeTextureC.BackgroundImage = Nothing
            Case FillType.SOLIDCOLOR
                shapeFillColorC.Enabled = True
                shapeTextureC.Enabled = False
                fillColorLabel.Enabled = True
                fillTextureLabel.Enabled = False
                ' A transparent swatch, as NONE or IMAGE leave it, would give an invisible solid
                ' fill, so black is used instead; for example, choosing NONE and then SOLIDCOLOR
                ' gives a black fill.
                If Object.Equals(shapeFillColorC.BackColor, Color.Transparent) Then
                    shapeFillColorC.BackColor = Color.Black
                End If
                frmMain.shapeFillColor = shapeFillColorC.BackColor
                frmMain.shapeFillTexture = Nothing
                shapeTextureC.BackgroundImage = Nothing
            Case FillType.IMAGE
                shapeFillColorC.Enabled = False
                shapeTextureC.Enabled = True
                fillColorLabel.Enabled = False
                fillTextureLabel.Enabled = True
                frmMain.shapeFillColor = Color.Transparent
                shapeFillColorC.BackColor = Color.Transparent
                ' With no texture chosen yet, the form's icon becomes the texture, so IMAGE always
                ' has an image to clone.
                If shapeTextureC.BackgroundImage Is Nothing Then
                    shapeTextureC.BackgroundImage = Me.Icon.ToBitmap()
                End If
                ' A clone, so the default and the swatch each hold their own image.
                frmMain.shapeFillTexture = shapeTextureC.BackgroundImage.Clone()


        End Select
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        ' There is no comparison with the item's current fill here, so closing the list on the
        ' same entry still rewrites the fill and marks the document unsaved.
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillStyle = shapeFillStyleC.SelectedIndex
            If shapeFillStyleC.SelectedIndex = FillType.NONE Then
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillColor = Color.Transparent
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillImage = Nothing
            ElseIf shapeFillStyleC.SelectedIndex = FillType.SOLIDCOLOR Then
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillColor = shapeFillColorC.BackColor
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillImage = Nothing

            ElseIf shapeFillStyleC.SelectedIndex = FillType.IMAGE Then
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillColor = Color.Transparent
                ' Each item gets its own clone of the swatch image, apart from the clone kept as
                ' the default.
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillImage = shapeTextureC.BackgroundImage.Clone()
            End If
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)

        End If

    End Sub
    Private Sub shapeFillColorC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeFillColorC.Click
        Dim Dialog As New ColorDialog
        ' The dialog starts from the selected shape's fill color, otherwise from the default.
        If frmMain.activeDisplay IsNot Nothing AndAlso frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE Then
            Dialog.Color = frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillColor
        Else
            Dialog.Color = frmMain.shapeFillColor
        End If

        If Dialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        shapeFillColorC.BackColor = Dialog.Color
        frmMain.shapeFillColor = Dialog.Color
        If frmMain.activeDisplay Is Nothing Then Exit Sub

        ' Only FillColor is written; the item's FillStyle and FillImage stay as they are.
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillColor = Dialog.Color
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If

    End Sub

    Private Sub shapeTextureC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeTextureC.Click
        ' The texture window is modal and is disposed on return; the chosen texture is then read
        ' from shapeTextureC.BackgroundImage, not from the window.
        Using textureSelect As New frmGraphicsTexture
            textureSelect.ShowDialog()
        End Using

        If frmMain.activeDisplay IsNot Nothing AndAlso frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE Then
            ' The fill color is cleared before the image is applied, as in the IMAGE case of the
            ' fill style handler; the item's FillStyle is not changed here.
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillColor = Color.Transparent
            If shapeTextureC.BackgroundImage Is Nothing Then
                ' With a shape selected and still no image on the swatch, the handler calls itself
                ' and opens the window again, until an image is set; each level then refreshes and
                ' marks the document unsaved as it returns.
                shapeTextureC_Click(Nothing, Nothing)
            Else
                frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).FillImage = shapeTextureC.BackgroundImage.Clone()
            End If
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
        ' A cancelled window with no texture chosen leaves the default as it was.
        If shapeTextureC.BackgroundImage IsNot Nothing Then frmMain.shapeFillTexture = shapeTextureC.BackgroundImage.Clone()

    End Sub

    Private Sub lineColorC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineColorC.Click
        Dim Dialog As New ColorDialog
        ' The line controls use the same selectedType = SHAPE test as the shape controls; which
        ' panel is usable is decided by IsShape in FillSelection. Lines share EdgeColor, EdgeStyle
        ' and EdgeWidth with shape borders.
        If frmMain.activeDisplay IsNot Nothing AndAlso frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE Then
            Dialog.Color = frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeColor
        Else
            Dialog.Color = frmMain.lineColor
        End If

        If Dialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        lineColorC.BackColor = Dialog.Color
        frmMain.lineColor = Dialog.Color
        If frmMain.activeDisplay Is Nothing Then Exit Sub

        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeColor = Dialog.Color
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the shape border style, the line style is applied on SelectedIndexChanged, so indexes
    ''' set from code reach a selected item too; the inequality test keeps equal values from marking
    ''' the document unsaved.
    ''' </summary>
    Private Sub lineStyleC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineStyleC.SelectedIndexChanged
        frmMain.lineStyle = lineStyleC.SelectedIndex
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE AndAlso frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeStyle <> lineStyleC.SelectedIndex Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeStyle = lineStyleC.SelectedIndex
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Writes the same EdgeWidth field as shapeBorderWidthC and follows the same rule of comparing
    ''' before writing.
    ''' </summary>
    Private Sub lineWidthBoxC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineWidthBoxC.ValueChanged
        frmMain.lineWidth = lineWidthBoxC.Value
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE AndAlso frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeWidth <> lineWidthBoxC.Value Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EdgeWidth = lineWidthBoxC.Value
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' The list index is stored directly as StartCap, so the order of the list entries is the cap
    ''' numbering.
    ''' </summary>
    Private Sub lineStartC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineStartC.SelectedIndexChanged
        frmMain.lineStart = lineStartC.SelectedIndex
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE AndAlso frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).StartCap <> lineStartC.SelectedIndex Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).StartCap = lineStartC.SelectedIndex
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Works like the start cap handler, but for EndCap.
    ''' </summary>
    Private Sub lineEndC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineEndC.SelectedIndexChanged
        frmMain.lineEnd = lineEndC.SelectedIndex
        If frmMain.activeDisplay Is Nothing Then Exit Sub
        If frmMain.activeDisplay.selectedItem > -1 And frmMain.activeDisplay.selectedType = SelectedType.SHAPE AndAlso frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EndCap <> lineEndC.SelectedIndex Then
            frmMain.activeDisplay.DrawnGraphicsInfo(frmMain.activeDisplay.selectedItem).EndCap = lineEndC.SelectedIndex
            frmMain.activeDisplay.Refresh()
            frmMain.signalUnsaved(True, frmMain, frmMain.visualWindow.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Copies a selected item into both the controls and the frmMain defaults, so the next item
    ''' drawn takes on the selected item's look. IsShape picks which panel is enabled and which set
    ''' of controls is loaded; the other set keeps its earlier values.
    ''' </summary>
    Public Sub FillSelection(ByVal graphicsInfo As graphicsData)
        If graphicsInfo.IsShape Then
            shapePanel.Enabled = True
            LinePanel.Enabled = False

            shapeBorderColorC.BackColor = graphicsInfo.EdgeColor
            frmMain.shapeBorderColor = graphicsInfo.EdgeColor

            ' Raises shapeBorderStyleC_SelectedIndexChanged but not DropDownClosed, so the item's
            ' style is not rewritten; with style 5 the width is zeroed there and then set from the
            ' item just below.
            shapeBorderStyleC.SelectedIndex = graphicsInfo.EdgeStyle
            frmMain.shapeBorderStyle = graphicsInfo.EdgeStyle

            ' This raises ValueChanged, which leaves a selected shape of the same width alone.
            shapeBorderWidthC.Value = graphicsInfo.EdgeWidth
            frmMain.shapeBorderWidth = graphicsInfo.EdgeWidth

            ' DropDownClosed does not fire for this, so whether the fill color and texture
            ' controls are enabled stays as it was.
            shapeFillStyleC.SelectedIndex = graphicsInfo.FillStyle
            frmMain.shapeFillStyle = graphicsInfo.FillStyle

            shapeFillColorC.BackColor = graphicsInfo.FillColor
            frmMain.shapeFillColor = graphicsInfo.FillColor


            If graphicsInfo.FillImage Is Nothing Then
                shapeTextureC.BackgroundImage = Nothing
                frmMain.shapeFillTexture = Nothing
            Else
                ' Copies, so disposing the item (clear, undo, open) leaves the swatch and the
                ' default usable.
                shapeTextureC.BackgroundImage = CType(graphicsInfo.FillImage.Clone(), Image)
                frmMain.shapeFillTexture = CType(graphicsInfo.FillImage.Clone(), Image)
            End If

        Else
            shapePanel.Enabled = False
            LinePanel.Enabled = True

            lineColorC.BackColor = graphicsInfo.EdgeColor
            frmMain.lineColor = graphicsInfo.EdgeColor


            lineStyleC.SelectedIndex = graphicsInfo.EdgeStyle
            frmMain.lineStyle = graphicsInfo.EdgeStyle

            lineWidthBoxC.Value = graphicsInfo.EdgeWidth
            frmMain.lineWidth = graphicsInfo.EdgeWidth

            lineStartC.SelectedIndex = graphicsInfo.StartCap
            frmMain.lineStart = graphicsInfo.StartCap
            lineEndC.SelectedIndex = graphicsInfo.EndCap
            frmMain.lineEnd = graphicsInfo.EndCap
        End If
        selectLabel.Text = "Selected Item"
    End Sub
    ''' <summary>
    ''' Loads the frmMain defaults into every control for a new item. The checked drawing tool picks
    ''' the panel: the rectangle, ellipse or custom shape tool enables the shape panel, the line or
    ''' pencil tool enables the line panel, and any other tool enables neither. The texture swatch
    ''' is not reloaded from the default here.
    ''' </summary>
    Public Sub FillDefault()
        If frmMain.theRectangleTool.Checked Or frmMain.theEllipseTool.Checked Or frmMain.addCustomShapeTool.Checked Then
            shapePanel.Enabled = True
            LinePanel.Enabled = False
        ElseIf frmMain.theLineTool.Checked Or frmMain.mPencilTool.Checked Then
            LinePanel.Enabled = True
            shapePanel.Enabled = False
        Else
            LinePanel.Enabled = False
            shapePanel.Enabled = False
        End If


        shapeBorderColorC.BackColor = frmMain.shapeBorderColor

        ' These assignments raise the change handlers, which store the same values back into the
        ' defaults.
        shapeBorderStyleC.SelectedIndex = frmMain.shapeBorderStyle

        shapeBorderWidthC.Value = frmMain.shapeBorderWidth

        shapeFillStyleC.SelectedIndex = frmMain.shapeFillStyle

        shapeFillColorC.BackColor = frmMain.shapeFillColor


        lineColorC.BackColor = frmMain.lineColor

        lineStyleC.SelectedIndex = frmMain.lineStyle

        lineWidthBoxC.Value = frmMain.lineWidth

        lineStartC.SelectedIndex = frmMain.lineStart
        lineEndC.SelectedIndex = frmMain.lineEnd
        selectLabel.Text = "New Item"
    End Sub

End Class
