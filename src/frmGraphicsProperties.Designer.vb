<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraphicsProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraphicsProperties))
        Me.shapePanel = New System.Windows.Forms.Panel
        Me.shapeFillStyleC = New System.Windows.Forms.ComboBox
        Me.fillStyleLabel = New System.Windows.Forms.Label
        Me.shapeTextureC = New System.Windows.Forms.PictureBox
        Me.fillTextureLabel = New System.Windows.Forms.Label
        Me.shapeBorderColorC = New System.Windows.Forms.PictureBox
        Me.shapeFillColorC = New System.Windows.Forms.PictureBox
        Me.clickLabel1 = New System.Windows.Forms.Label
        Me.fillColorLabel = New System.Windows.Forms.Label
        Me.shapeLabel = New System.Windows.Forms.Label
        Me.shapeBorderStyleC = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.shapeBorderWidthC = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinePanel = New System.Windows.Forms.Panel
        Me.lineStyleC = New System.Windows.Forms.ComboBox
        Me.lineWidthBoxC = New System.Windows.Forms.NumericUpDown
        Me.lineWidthLabel = New System.Windows.Forms.Label
        Me.lineEndC = New System.Windows.Forms.ComboBox
        Me.lineStartC = New System.Windows.Forms.ComboBox
        Me.lineColorC = New System.Windows.Forms.PictureBox
        Me.lineEndLabel = New System.Windows.Forms.Label
        Me.lineStartLabel = New System.Windows.Forms.Label
        Me.lineStyleLabel = New System.Windows.Forms.Label
        Me.lineColorLabel = New System.Windows.Forms.Label
        Me.clickLabel2 = New System.Windows.Forms.Label
        Me.lineLabel = New System.Windows.Forms.Label
        Me.selectLabel = New System.Windows.Forms.Label
        Me.shapePanel.SuspendLayout()
        CType(Me.shapeTextureC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shapeBorderColorC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shapeFillColorC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.shapeBorderWidthC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LinePanel.SuspendLayout()
        CType(Me.lineWidthBoxC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lineColorC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'shapePanel
        '
        Me.shapePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.shapePanel.Controls.Add(Me.shapeFillStyleC)
        Me.shapePanel.Controls.Add(Me.fillStyleLabel)
        Me.shapePanel.Controls.Add(Me.shapeTextureC)
        Me.shapePanel.Controls.Add(Me.fillTextureLabel)
        Me.shapePanel.Controls.Add(Me.shapeBorderColorC)
        Me.shapePanel.Controls.Add(Me.shapeFillColorC)
        Me.shapePanel.Controls.Add(Me.clickLabel1)
        Me.shapePanel.Controls.Add(Me.fillColorLabel)
        Me.shapePanel.Controls.Add(Me.shapeLabel)
        Me.shapePanel.Controls.Add(Me.shapeBorderStyleC)
        Me.shapePanel.Controls.Add(Me.Label6)
        Me.shapePanel.Controls.Add(Me.shapeBorderWidthC)
        Me.shapePanel.Controls.Add(Me.Label4)
        Me.shapePanel.Controls.Add(Me.Label3)
        Me.shapePanel.Location = New System.Drawing.Point(9, 44)
        Me.shapePanel.Name = "shapePanel"
        Me.shapePanel.Size = New System.Drawing.Size(193, 263)
        Me.shapePanel.TabIndex = 0
        '
        'shapeFillStyleC
        '
        Me.shapeFillStyleC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.shapeFillStyleC.FormattingEnabled = True
        Me.shapeFillStyleC.Items.AddRange(New Object() {"None", "Color", "Texture"})
        Me.shapeFillStyleC.Location = New System.Drawing.Point(94, 164)
        Me.shapeFillStyleC.Name = "shapeFillStyleC"
        Me.shapeFillStyleC.Size = New System.Drawing.Size(81, 21)
        Me.shapeFillStyleC.TabIndex = 65
        '
        'fillStyleLabel
        '
        Me.fillStyleLabel.AutoSize = True
        Me.fillStyleLabel.Location = New System.Drawing.Point(8, 172)
        Me.fillStyleLabel.Name = "fillStyleLabel"
        Me.fillStyleLabel.Size = New System.Drawing.Size(114, 13)
        Me.fillStyleLabel.TabIndex = 66
        Me.fillStyleLabel.Text = "Fill Style......................."
        '
        'shapeTextureC
        '
        Me.shapeTextureC.BackColor = System.Drawing.SystemColors.Control
        Me.shapeTextureC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shapeTextureC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.shapeTextureC.Enabled = False
        Me.shapeTextureC.Location = New System.Drawing.Point(94, 225)
        Me.shapeTextureC.Name = "shapeTextureC"
        Me.shapeTextureC.Size = New System.Drawing.Size(81, 27)
        Me.shapeTextureC.TabIndex = 63
        Me.shapeTextureC.TabStop = False
        '
        'fillTextureLabel
        '
        Me.fillTextureLabel.AutoSize = True
        Me.fillTextureLabel.Enabled = False
        Me.fillTextureLabel.Location = New System.Drawing.Point(8, 226)
        Me.fillTextureLabel.Name = "fillTextureLabel"
        Me.fillTextureLabel.Size = New System.Drawing.Size(109, 26)
        Me.fillTextureLabel.TabIndex = 62
        Me.fillTextureLabel.Text = "Fill" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Texture......................"
        '
        'shapeBorderColorC
        '
        Me.shapeBorderColorC.BackColor = System.Drawing.Color.White
        Me.shapeBorderColorC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shapeBorderColorC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.shapeBorderColorC.Location = New System.Drawing.Point(94, 59)
        Me.shapeBorderColorC.Name = "shapeBorderColorC"
        Me.shapeBorderColorC.Size = New System.Drawing.Size(81, 27)
        Me.shapeBorderColorC.TabIndex = 56
        Me.shapeBorderColorC.TabStop = False
        '
        'shapeFillColorC
        '
        Me.shapeFillColorC.BackColor = System.Drawing.Color.White
        Me.shapeFillColorC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shapeFillColorC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.shapeFillColorC.Enabled = False
        Me.shapeFillColorC.Location = New System.Drawing.Point(94, 191)
        Me.shapeFillColorC.Name = "shapeFillColorC"
        Me.shapeFillColorC.Size = New System.Drawing.Size(81, 27)
        Me.shapeFillColorC.TabIndex = 61
        Me.shapeFillColorC.TabStop = False
        '
        'clickLabel1
        '
        Me.clickLabel1.AutoSize = True
        Me.clickLabel1.Location = New System.Drawing.Point(59, 23)
        Me.clickLabel1.Name = "clickLabel1"
        Me.clickLabel1.Size = New System.Drawing.Size(87, 13)
        Me.clickLabel1.TabIndex = 46
        Me.clickLabel1.Tag = "v"
        Me.clickLabel1.Text = "[Click to change]"
        '
        'fillColorLabel
        '
        Me.fillColorLabel.AutoSize = True
        Me.fillColorLabel.Enabled = False
        Me.fillColorLabel.Location = New System.Drawing.Point(8, 192)
        Me.fillColorLabel.Name = "fillColorLabel"
        Me.fillColorLabel.Size = New System.Drawing.Size(97, 26)
        Me.fillColorLabel.TabIndex = 60
        Me.fillColorLabel.Text = "Fill" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Color......................"
        '
        'shapeLabel
        '
        Me.shapeLabel.AutoSize = True
        Me.shapeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shapeLabel.Location = New System.Drawing.Point(78, 10)
        Me.shapeLabel.Name = "shapeLabel"
        Me.shapeLabel.Size = New System.Drawing.Size(49, 13)
        Me.shapeLabel.TabIndex = 0
        Me.shapeLabel.Tag = "v"
        Me.shapeLabel.Text = "Shapes"
        '
        'shapeBorderStyleC
        '
        Me.shapeBorderStyleC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.shapeBorderStyleC.FormattingEnabled = True
        Me.shapeBorderStyleC.Items.AddRange(New Object() {"Solid", "Dash", "Dot", "Dash/Dot", "Dash/Dot/Dot", "None"})
        Me.shapeBorderStyleC.Location = New System.Drawing.Point(73, 97)
        Me.shapeBorderStyleC.Name = "shapeBorderStyleC"
        Me.shapeBorderStyleC.Size = New System.Drawing.Size(102, 21)
        Me.shapeBorderStyleC.TabIndex = 59
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Border Color................"
        '
        'shapeBorderWidthC
        '
        Me.shapeBorderWidthC.Location = New System.Drawing.Point(94, 124)
        Me.shapeBorderWidthC.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.shapeBorderWidthC.Name = "shapeBorderWidthC"
        Me.shapeBorderWidthC.Size = New System.Drawing.Size(81, 20)
        Me.shapeBorderWidthC.TabIndex = 58
        Me.shapeBorderWidthC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 26)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Border " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Style................"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Border Width..............."
        '
        'LinePanel
        '
        Me.LinePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinePanel.Controls.Add(Me.lineStyleC)
        Me.LinePanel.Controls.Add(Me.lineWidthBoxC)
        Me.LinePanel.Controls.Add(Me.lineWidthLabel)
        Me.LinePanel.Controls.Add(Me.lineEndC)
        Me.LinePanel.Controls.Add(Me.lineStartC)
        Me.LinePanel.Controls.Add(Me.lineColorC)
        Me.LinePanel.Controls.Add(Me.lineEndLabel)
        Me.LinePanel.Controls.Add(Me.lineStartLabel)
        Me.LinePanel.Controls.Add(Me.lineStyleLabel)
        Me.LinePanel.Controls.Add(Me.lineColorLabel)
        Me.LinePanel.Controls.Add(Me.clickLabel2)
        Me.LinePanel.Controls.Add(Me.lineLabel)
        Me.LinePanel.Location = New System.Drawing.Point(9, 313)
        Me.LinePanel.Name = "LinePanel"
        Me.LinePanel.Size = New System.Drawing.Size(193, 263)
        Me.LinePanel.TabIndex = 1
        '
        'lineStyleC
        '
        Me.lineStyleC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lineStyleC.FormattingEnabled = True
        Me.lineStyleC.Items.AddRange(New Object() {"Solid", "Dash", "Dot", "Dash/Dot", "Dash/Dot/Dot"})
        Me.lineStyleC.Location = New System.Drawing.Point(91, 110)
        Me.lineStyleC.Name = "lineStyleC"
        Me.lineStyleC.Size = New System.Drawing.Size(81, 21)
        Me.lineStyleC.TabIndex = 60
        '
        'lineWidthBoxC
        '
        Me.lineWidthBoxC.Location = New System.Drawing.Point(91, 142)
        Me.lineWidthBoxC.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.lineWidthBoxC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.lineWidthBoxC.Name = "lineWidthBoxC"
        Me.lineWidthBoxC.Size = New System.Drawing.Size(81, 20)
        Me.lineWidthBoxC.TabIndex = 59
        Me.lineWidthBoxC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lineWidthLabel
        '
        Me.lineWidthLabel.AutoSize = True
        Me.lineWidthLabel.Location = New System.Drawing.Point(19, 149)
        Me.lineWidthLabel.Name = "lineWidthLabel"
        Me.lineWidthLabel.Size = New System.Drawing.Size(80, 13)
        Me.lineWidthLabel.TabIndex = 58
        Me.lineWidthLabel.Text = "Width..............."
        '
        'lineEndC
        '
        Me.lineEndC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lineEndC.FormattingEnabled = True
        Me.lineEndC.Items.AddRange(New Object() {"<None>", "Arrow", "Filled Arrow"})
        Me.lineEndC.Location = New System.Drawing.Point(91, 206)
        Me.lineEndC.Name = "lineEndC"
        Me.lineEndC.Size = New System.Drawing.Size(81, 21)
        Me.lineEndC.TabIndex = 57
        '
        'lineStartC
        '
        Me.lineStartC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lineStartC.FormattingEnabled = True
        Me.lineStartC.Items.AddRange(New Object() {"<None>", "Arrow", "Filled Arrow"})
        Me.lineStartC.Location = New System.Drawing.Point(91, 173)
        Me.lineStartC.Name = "lineStartC"
        Me.lineStartC.Size = New System.Drawing.Size(81, 21)
        Me.lineStartC.TabIndex = 56
        '
        'lineColorC
        '
        Me.lineColorC.BackColor = System.Drawing.Color.White
        Me.lineColorC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lineColorC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lineColorC.Location = New System.Drawing.Point(91, 71)
        Me.lineColorC.Name = "lineColorC"
        Me.lineColorC.Size = New System.Drawing.Size(81, 27)
        Me.lineColorC.TabIndex = 53
        Me.lineColorC.TabStop = False
        '
        'lineEndLabel
        '
        Me.lineEndLabel.AutoSize = True
        Me.lineEndLabel.Location = New System.Drawing.Point(19, 214)
        Me.lineEndLabel.Name = "lineEndLabel"
        Me.lineEndLabel.Size = New System.Drawing.Size(86, 13)
        Me.lineEndLabel.TabIndex = 52
        Me.lineEndLabel.Text = "End...................."
        '
        'lineStartLabel
        '
        Me.lineStartLabel.AutoSize = True
        Me.lineStartLabel.Location = New System.Drawing.Point(19, 181)
        Me.lineStartLabel.Name = "lineStartLabel"
        Me.lineStartLabel.Size = New System.Drawing.Size(113, 13)
        Me.lineStartLabel.TabIndex = 51
        Me.lineStartLabel.Text = "Start............................"
        '
        'lineStyleLabel
        '
        Me.lineStyleLabel.AutoSize = True
        Me.lineStyleLabel.Location = New System.Drawing.Point(19, 118)
        Me.lineStyleLabel.Name = "lineStyleLabel"
        Me.lineStyleLabel.Size = New System.Drawing.Size(78, 13)
        Me.lineStyleLabel.TabIndex = 50
        Me.lineStyleLabel.Text = "Style................"
        '
        'lineColorLabel
        '
        Me.lineColorLabel.AutoSize = True
        Me.lineColorLabel.Location = New System.Drawing.Point(19, 85)
        Me.lineColorLabel.Name = "lineColorLabel"
        Me.lineColorLabel.Size = New System.Drawing.Size(79, 13)
        Me.lineColorLabel.TabIndex = 49
        Me.lineColorLabel.Text = "Color................"
        '
        'clickLabel2
        '
        Me.clickLabel2.AutoSize = True
        Me.clickLabel2.Location = New System.Drawing.Point(47, 23)
        Me.clickLabel2.Name = "clickLabel2"
        Me.clickLabel2.Size = New System.Drawing.Size(87, 13)
        Me.clickLabel2.TabIndex = 48
        Me.clickLabel2.Tag = "v"
        Me.clickLabel2.Text = "[Click to change]"
        '
        'lineLabel
        '
        Me.lineLabel.AutoSize = True
        Me.lineLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lineLabel.Location = New System.Drawing.Point(74, 10)
        Me.lineLabel.Name = "lineLabel"
        Me.lineLabel.Size = New System.Drawing.Size(37, 13)
        Me.lineLabel.TabIndex = 47
        Me.lineLabel.Tag = "v"
        Me.lineLabel.Text = "Lines"
        '
        'selectLabel
        '
        Me.selectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectLabel.Location = New System.Drawing.Point(9, 9)
        Me.selectLabel.Name = "selectLabel"
        Me.selectLabel.Size = New System.Drawing.Size(193, 25)
        Me.selectLabel.TabIndex = 4
        Me.selectLabel.Text = "New Item"
        Me.selectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmGraphicsProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(207, 583)
        Me.Controls.Add(Me.selectLabel)
        Me.Controls.Add(Me.LinePanel)
        Me.Controls.Add(Me.shapePanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraphicsProperties"
        Me.ShowInTaskbar = False
        Me.Text = "Graphics Properties"
        Me.shapePanel.ResumeLayout(False)
        Me.shapePanel.PerformLayout()
        CType(Me.shapeTextureC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shapeBorderColorC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shapeFillColorC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.shapeBorderWidthC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LinePanel.ResumeLayout(False)
        Me.LinePanel.PerformLayout()
        CType(Me.lineWidthBoxC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lineColorC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents shapeLabel As System.Windows.Forms.Label
    Friend WithEvents clickLabel1 As System.Windows.Forms.Label
    Friend WithEvents clickLabel2 As System.Windows.Forms.Label
    Friend WithEvents lineLabel As System.Windows.Forms.Label
    Friend WithEvents shapeBorderColorC As System.Windows.Forms.PictureBox
    Friend WithEvents shapeBorderStyleC As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents shapeBorderWidthC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lineStyleC As System.Windows.Forms.ComboBox
    Friend WithEvents lineWidthBoxC As System.Windows.Forms.NumericUpDown
    Friend WithEvents lineWidthLabel As System.Windows.Forms.Label
    Friend WithEvents lineEndC As System.Windows.Forms.ComboBox
    Friend WithEvents lineStartC As System.Windows.Forms.ComboBox
    Friend WithEvents lineColorC As System.Windows.Forms.PictureBox
    Friend WithEvents lineEndLabel As System.Windows.Forms.Label
    Friend WithEvents lineStartLabel As System.Windows.Forms.Label
    Friend WithEvents lineStyleLabel As System.Windows.Forms.Label
    Friend WithEvents lineColorLabel As System.Windows.Forms.Label
    Friend WithEvents shapeFillStyleC As System.Windows.Forms.ComboBox
    Friend WithEvents fillStyleLabel As System.Windows.Forms.Label
    Friend WithEvents shapeTextureC As System.Windows.Forms.PictureBox
    Friend WithEvents fillTextureLabel As System.Windows.Forms.Label
    Friend WithEvents shapeFillColorC As System.Windows.Forms.PictureBox
    Friend WithEvents fillColorLabel As System.Windows.Forms.Label
    Public WithEvents shapePanel As System.Windows.Forms.Panel
    Public WithEvents LinePanel As System.Windows.Forms.Panel
    Public WithEvents selectLabel As System.Windows.Forms.Label
End Class
