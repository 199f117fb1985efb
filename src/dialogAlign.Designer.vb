<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialogAlign
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.topLeft = New System.Windows.Forms.Button
        Me.topCenter = New System.Windows.Forms.Button
        Me.middleCenter = New System.Windows.Forms.Button
        Me.middleLeft = New System.Windows.Forms.Button
        Me.topRight = New System.Windows.Forms.Button
        Me.middleRight = New System.Windows.Forms.Button
        Me.bottomLeft = New System.Windows.Forms.Button
        Me.bottomCenter = New System.Windows.Forms.Button
        Me.bottomRight = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(12, 153)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(95, 153)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'topLeft
        '
        Me.topLeft.Location = New System.Drawing.Point(33, 19)
        Me.topLeft.Name = "topLeft"
        Me.topLeft.Size = New System.Drawing.Size(32, 32)
        Me.topLeft.TabIndex = 1
        Me.topLeft.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.ToolTip1.SetToolTip(Me.topLeft, "Top Left")
        Me.topLeft.UseVisualStyleBackColor = True
        '
        'topCenter
        '
        Me.topCenter.Location = New System.Drawing.Point(71, 19)
        Me.topCenter.Name = "topCenter"
        Me.topCenter.Size = New System.Drawing.Size(32, 32)
        Me.topCenter.TabIndex = 2
        Me.topCenter.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.topCenter.UseVisualStyleBackColor = True
        '
        'middleCenter
        '
        Me.middleCenter.Location = New System.Drawing.Point(71, 61)
        Me.middleCenter.Name = "middleCenter"
        Me.middleCenter.Size = New System.Drawing.Size(32, 32)
        Me.middleCenter.TabIndex = 3
        Me.middleCenter.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.middleCenter.UseVisualStyleBackColor = True
        '
        'middleLeft
        '
        Me.middleLeft.Location = New System.Drawing.Point(33, 61)
        Me.middleLeft.Name = "middleLeft"
        Me.middleLeft.Size = New System.Drawing.Size(32, 32)
        Me.middleLeft.TabIndex = 4
        Me.middleLeft.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.middleLeft.UseVisualStyleBackColor = True
        '
        'topRight
        '
        Me.topRight.Location = New System.Drawing.Point(109, 19)
        Me.topRight.Name = "topRight"
        Me.topRight.Size = New System.Drawing.Size(32, 32)
        Me.topRight.TabIndex = 5
        Me.topRight.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.topRight.UseVisualStyleBackColor = True
        '
        'middleRight
        '
        Me.middleRight.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.middleRight.Location = New System.Drawing.Point(109, 61)
        Me.middleRight.Name = "middleRight"
        Me.middleRight.Size = New System.Drawing.Size(32, 32)
        Me.middleRight.TabIndex = 6
        Me.middleRight.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.middleRight.UseVisualStyleBackColor = True
        '
        'bottomLeft
        '
        Me.bottomLeft.Location = New System.Drawing.Point(33, 99)
        Me.bottomLeft.Name = "bottomLeft"
        Me.bottomLeft.Size = New System.Drawing.Size(32, 32)
        Me.bottomLeft.TabIndex = 7
        Me.bottomLeft.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.bottomLeft.UseVisualStyleBackColor = True
        '
        'bottomCenter
        '
        Me.bottomCenter.Location = New System.Drawing.Point(71, 99)
        Me.bottomCenter.Name = "bottomCenter"
        Me.bottomCenter.Size = New System.Drawing.Size(32, 32)
        Me.bottomCenter.TabIndex = 8
        Me.bottomCenter.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.bottomCenter.UseVisualStyleBackColor = True
        '
        'bottomRight
        '
        Me.bottomRight.Location = New System.Drawing.Point(109, 99)
        Me.bottomRight.Name = "bottomRight"
        Me.bottomRight.Size = New System.Drawing.Size(32, 32)
        Me.bottomRight.TabIndex = 9
        Me.bottomRight.Text = "    Private Sub TextLocationToolStripMenuItem_Click(ByVal sender As" & _
            " System.Object, ByVal e As System.EventArgs) Handles TextLocationToolStripMenuIt" & _
            "em.Click"
        Me.bottomRight.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipTitle = "Alignment"
        '
        'dialogAlign
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(174, 188)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.bottomRight)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.bottomCenter)
        Me.Controls.Add(Me.bottomLeft)
        Me.Controls.Add(Me.middleRight)
        Me.Controls.Add(Me.topRight)
        Me.Controls.Add(Me.middleLeft)
        Me.Controls.Add(Me.middleCenter)
        Me.Controls.Add(Me.topCenter)
        Me.Controls.Add(Me.topLeft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dialogAlign"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Alignment"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents topLeft As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents topCenter As System.Windows.Forms.Button
    Friend WithEvents middleCenter As System.Windows.Forms.Button
    Friend WithEvents middleLeft As System.Windows.Forms.Button
    Friend WithEvents topRight As System.Windows.Forms.Button
    Friend WithEvents middleRight As System.Windows.Forms.Button
    Friend WithEvents bottomLeft As System.Windows.Forms.Button
    Friend WithEvents bottomCenter As System.Windows.Forms.Button
    Friend WithEvents bottomRight As System.Windows.Forms.Button

End Class
