<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBoxArrowConnection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBoxArrowConnection))
        Me.myCancelButton = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.previewLabel = New System.Windows.Forms.Label
        Me.PreviewBox = New System.Windows.Forms.PictureBox
        Me.styleBox = New System.Windows.Forms.ComboBox
        Me.widthBox = New System.Windows.Forms.NumericUpDown
        Me.widthLabel = New System.Windows.Forms.Label
        Me.thatEndBox = New System.Windows.Forms.ComboBox
        Me.thisEndBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.colorBox = New System.Windows.Forms.PictureBox
        Me.thatLabel = New System.Windows.Forms.Label
        Me.thisLabel = New System.Windows.Forms.Label
        Me.styleLabel = New System.Windows.Forms.Label
        Me.colorLabel = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.widthBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.colorBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'myCancelButton
        '
        Me.myCancelButton.Location = New System.Drawing.Point(104, 310)
        Me.myCancelButton.Name = "myCancelButton"
        Me.myCancelButton.Size = New System.Drawing.Size(87, 23)
        Me.myCancelButton.TabIndex = 27
        Me.myCancelButton.Text = "Close"
        Me.myCancelButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.previewLabel)
        Me.Panel1.Controls.Add(Me.PreviewBox)
        Me.Panel1.Controls.Add(Me.styleBox)
        Me.Panel1.Controls.Add(Me.widthBox)
        Me.Panel1.Controls.Add(Me.widthLabel)
        Me.Panel1.Controls.Add(Me.thatEndBox)
        Me.Panel1.Controls.Add(Me.thisEndBox)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.colorBox)
        Me.Panel1.Controls.Add(Me.thatLabel)
        Me.Panel1.Controls.Add(Me.thisLabel)
        Me.Panel1.Controls.Add(Me.styleLabel)
        Me.Panel1.Controls.Add(Me.colorLabel)
        Me.Panel1.Location = New System.Drawing.Point(7, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 293)
        Me.Panel1.TabIndex = 29
        '
        'previewLabel
        '
        Me.previewLabel.AutoSize = True
        Me.previewLabel.Location = New System.Drawing.Point(3, 231)
        Me.previewLabel.Name = "previewLabel"
        Me.previewLabel.Size = New System.Drawing.Size(48, 13)
        Me.previewLabel.TabIndex = 44
        Me.previewLabel.Text = "Preview:"
        '
        'PreviewBox
        '
        Me.PreviewBox.BackColor = System.Drawing.Color.White
        Me.PreviewBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewBox.Location = New System.Drawing.Point(3, 247)
        Me.PreviewBox.Name = "PreviewBox"
        Me.PreviewBox.Size = New System.Drawing.Size(169, 34)
        Me.PreviewBox.TabIndex = 41
        Me.PreviewBox.TabStop = False
        '
        'styleBox
        '
        Me.styleBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.styleBox.FormattingEnabled = True
        Me.styleBox.Items.AddRange(New Object() {"Solid", "Dash", "Dot", "Dash/Dot", "Dash/Dot/Dot"})
        Me.styleBox.Location = New System.Drawing.Point(80, 93)
        Me.styleBox.Name = "styleBox"
        Me.styleBox.Size = New System.Drawing.Size(81, 21)
        Me.styleBox.TabIndex = 40
        '
        'widthBox
        '
        Me.widthBox.Location = New System.Drawing.Point(80, 125)
        Me.widthBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.widthBox.Name = "widthBox"
        Me.widthBox.Size = New System.Drawing.Size(81, 20)
        Me.widthBox.TabIndex = 39
        Me.widthBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'widthLabel
        '
        Me.widthLabel.AutoSize = True
        Me.widthLabel.Location = New System.Drawing.Point(8, 132)
        Me.widthLabel.Name = "widthLabel"
        Me.widthLabel.Size = New System.Drawing.Size(80, 13)
        Me.widthLabel.TabIndex = 38
        Me.widthLabel.Text = "Width..............."
        '
        'thatEndBox
        '
        Me.thatEndBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.thatEndBox.FormattingEnabled = True
        Me.thatEndBox.Items.AddRange(New Object() {"<None>", "Arrow", "Filled Arrow"})
        Me.thatEndBox.Location = New System.Drawing.Point(80, 189)
        Me.thatEndBox.Name = "thatEndBox"
        Me.thatEndBox.Size = New System.Drawing.Size(81, 21)
        Me.thatEndBox.TabIndex = 37
        '
        'thisEndBox
        '
        Me.thisEndBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.thisEndBox.FormattingEnabled = True
        Me.thisEndBox.Items.AddRange(New Object() {"<None>", "Arrow", "Filled Arrow"})
        Me.thisEndBox.Location = New System.Drawing.Point(80, 156)
        Me.thisEndBox.Name = "thisEndBox"
        Me.thisEndBox.Size = New System.Drawing.Size(81, 21)
        Me.thisEndBox.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "[Click to change]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Connection Properties"
        '
        'colorBox
        '
        Me.colorBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.colorBox.Location = New System.Drawing.Point(80, 54)
        Me.colorBox.Name = "colorBox"
        Me.colorBox.Size = New System.Drawing.Size(81, 27)
        Me.colorBox.TabIndex = 33
        Me.colorBox.TabStop = False
        '
        'thatLabel
        '
        Me.thatLabel.AutoSize = True
        Me.thatLabel.Location = New System.Drawing.Point(8, 197)
        Me.thatLabel.Name = "thatLabel"
        Me.thatLabel.Size = New System.Drawing.Size(74, 13)
        Me.thatLabel.TabIndex = 32
        Me.thatLabel.Text = "End 2............."
        '
        'thisLabel
        '
        Me.thisLabel.AutoSize = True
        Me.thisLabel.Location = New System.Drawing.Point(8, 164)
        Me.thisLabel.Name = "thisLabel"
        Me.thisLabel.Size = New System.Drawing.Size(80, 13)
        Me.thisLabel.TabIndex = 31
        Me.thisLabel.Text = "End 1..............."
        '
        'styleLabel
        '
        Me.styleLabel.AutoSize = True
        Me.styleLabel.Location = New System.Drawing.Point(8, 101)
        Me.styleLabel.Name = "styleLabel"
        Me.styleLabel.Size = New System.Drawing.Size(78, 13)
        Me.styleLabel.TabIndex = 30
        Me.styleLabel.Text = "Style................"
        '
        'colorLabel
        '
        Me.colorLabel.AutoSize = True
        Me.colorLabel.Location = New System.Drawing.Point(8, 68)
        Me.colorLabel.Name = "colorLabel"
        Me.colorLabel.Size = New System.Drawing.Size(79, 13)
        Me.colorLabel.TabIndex = 29
        Me.colorLabel.Text = "Color................"
        '
        'frmBoxArrowConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(197, 340)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.myCancelButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBoxArrowConnection"
        Me.ShowInTaskbar = False
        Me.Text = "Box/Arrow Connections"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.widthBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.colorBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents myCancelButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PreviewBox As System.Windows.Forms.PictureBox
    Friend WithEvents styleBox As System.Windows.Forms.ComboBox
    Friend WithEvents widthBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents widthLabel As System.Windows.Forms.Label
    Friend WithEvents thatEndBox As System.Windows.Forms.ComboBox
    Friend WithEvents thisEndBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents colorBox As System.Windows.Forms.PictureBox
    Friend WithEvents thatLabel As System.Windows.Forms.Label
    Friend WithEvents thisLabel As System.Windows.Forms.Label
    Friend WithEvents styleLabel As System.Windows.Forms.Label
    Friend WithEvents colorLabel As System.Windows.Forms.Label
    Friend WithEvents previewLabel As System.Windows.Forms.Label
End Class
