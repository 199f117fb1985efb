Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents RotateCounterclockwiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BringToFrontToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToBackToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents graphRotateCounterClockwise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents graphRotateClockwise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents graphMakeSmaller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents graphMakeBigger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FlipImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerticallyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontallyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clockwiseBackImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents counterClockBackImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FlipHorizontallyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlipVerticallyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlipHorizontallyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlipVerticallyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents iconToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents IncreaseFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecreaseFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RotateClockwiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateCounterclockwiseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BringToFrontToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToBackToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MakeBiggerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeSmallerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateClockwiseToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateCounterclockwiseToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents addConnectTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents connectMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenPropertiesWindowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BringToFrontToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToBackToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
End Class
