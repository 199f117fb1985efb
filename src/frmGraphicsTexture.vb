''' <summary>
''' Loads the fill records into the shared dataset and shows each stored image as a tiled, clickable
''' tile with its name as a tooltip in the flow panel. Ctrl shortcuts typed here trigger the
''' matching menu items on the main form.
''' </summary>
Public Class frmGraphicsTexture

    Private Sub frmGraphicsTexture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Shows all available graphics
        'Fills the last table with all the pictures needed
        Me.FillsTableAdapter.Fill(frmMain.NewIconDatabaseDataSet.Fills)

        ' The table is taken by position 1 rather than by name, so the dataset's table order
        ' decides which rows appear.
        Dim textureTable As DataTable = frmMain.NewIconDatabaseDataSet.Tables(1)

        'Find columns
        Dim idIndex As Integer = textureTable.Columns.IndexOf("FillID")
        ' IndexOf returns -1 when a column name is absent, so these names must match the table
        ' exactly.
        Dim imageIndex As Integer = textureTable.Columns.IndexOf("FillImage")
        Dim nameIndex As Integer = textureTable.Columns.IndexOf("FillName")

        For Each textureRow As DataRow In textureTable.Rows
            'Converts the stored bytes into an image
            Dim setGraphic As Image = Nothing
            frmMain.Byte2Image(setGraphic, textureRow(imageIndex))

            'Adds the graphics to the panel
            Dim newTexture As New textureDisplay
            newTexture.BackgroundImage = setGraphic
            ' Tiling repeats a small texture to cover the whole control.
            newTexture.BackgroundImageLayout = ImageLayout.Tile
            newTexture.Cursor = Cursors.Hand
            textureToolTip.SetToolTip(newTexture, textureRow(nameIndex))
            Me.textureFlowLayout.Controls.Add(newTexture)
        Next
    End Sub

#Region "Keyboard shortcuts"
    Private Sub frmGraphicsTexture_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes every modifier, so Ctrl+Shift+S matches no case and does nothing.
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
            Case Else
        End Select

    End Sub
#End Region
End Class
