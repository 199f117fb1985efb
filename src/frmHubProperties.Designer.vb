<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHubProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHubProperties))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.fontButton = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.boxShape = New System.Windows.Forms.ComboBox
        Me.boxBackColor = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.boxStyle = New System.Windows.Forms.ComboBox
        Me.boxWidth = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.boxBorderColor = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.openImageDialog = New System.Windows.Forms.OpenFileDialog
        Me.samplePanel = New System.Windows.Forms.Panel
        Me.typeLabel = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.boxBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.boxBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(254, 492)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'fontButton
        '
        Me.fontButton.Location = New System.Drawing.Point(142, 118)
        Me.fontButton.Name = "fontButton"
        Me.fontButton.Size = New System.Drawing.Size(121, 23)
        Me.fontButton.TabIndex = 58
        Me.fontButton.Text = "Change Font"
        Me.fontButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.fontButton)
        Me.Panel2.Controls.Add(Me.boxShape)
        Me.Panel2.Controls.Add(Me.boxBackColor)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.boxStyle)
        Me.Panel2.Controls.Add(Me.boxWidth)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.boxBorderColor)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(12, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(387, 154)
        Me.Panel2.TabIndex = 34
        '
        'boxShape
        '
        Me.boxShape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxShape.FormattingEnabled = True
        Me.boxShape.Items.AddRange(New Object() {"Rectangle", "Rounded Rect.", "Ellipse", "Trapezoid", "Parallelogram", "Diamond", "Pentagon", "Hexagon"})
        Me.boxShape.Location = New System.Drawing.Point(66, 21)
        Me.boxShape.Name = "boxShape"
        Me.boxShape.Size = New System.Drawing.Size(102, 21)
        Me.boxShape.TabIndex = 54
        '
        'boxBackColor
        '
        Me.boxBackColor.BackColor = System.Drawing.Color.Transparent
        Me.boxBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxBackColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.boxBackColor.Location = New System.Drawing.Point(87, 47)
        Me.boxBackColor.Name = "boxBackColor"
        Me.boxBackColor.Size = New System.Drawing.Size(81, 27)
        Me.boxBackColor.TabIndex = 53
        Me.boxBackColor.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 26)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Background" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Color................"
        '
        'boxStyle
        '
        Me.boxStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxStyle.FormattingEnabled = True
        Me.boxStyle.Items.AddRange(New Object() {"Solid", "Dash", "Dot", "Dash/Dot", "Dash/Dot/Dot"})
        Me.boxStyle.Location = New System.Drawing.Point(260, 20)
        Me.boxStyle.Name = "boxStyle"
        Me.boxStyle.Size = New System.Drawing.Size(102, 21)
        Me.boxStyle.TabIndex = 51
        '
        'boxWidth
        '
        Me.boxWidth.Location = New System.Drawing.Point(281, 80)
        Me.boxWidth.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.boxWidth.Name = "boxWidth"
        Me.boxWidth.Size = New System.Drawing.Size(81, 20)
        Me.boxWidth.TabIndex = 50
        Me.boxWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(204, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Border Width..............."
        '
        'boxBorderColor
        '
        Me.boxBorderColor.BackColor = System.Drawing.Color.Transparent
        Me.boxBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boxBorderColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.boxBorderColor.Location = New System.Drawing.Point(281, 47)
        Me.boxBorderColor.Name = "boxBorderColor"
        Me.boxBorderColor.Size = New System.Drawing.Size(81, 27)
        Me.boxBorderColor.TabIndex = 48
        Me.boxBorderColor.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 26)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Border " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Style................"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(204, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Border Color................"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = "Shape..............."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(182, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Preview"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(115, 228)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(183, 13)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "[Note:  Click and Drag to Resize Box]"
        '
        'openImageDialog
        '
        Me.openImageDialog.FileName = "OpenFileDialog1"
        '
        'samplePanel
        '
        Me.samplePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.samplePanel.Location = New System.Drawing.Point(12, 248)
        Me.samplePanel.Name = "samplePanel"
        Me.samplePanel.Size = New System.Drawing.Size(391, 240)
        Me.samplePanel.TabIndex = 46
        '
        'typeLabel
        '
        Me.typeLabel.AutoSize = True
        Me.typeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.typeLabel.Location = New System.Drawing.Point(143, 30)
        Me.typeLabel.Name = "typeLabel"
        Me.typeLabel.Size = New System.Drawing.Size(134, 13)
        Me.typeLabel.TabIndex = 62
        Me.typeLabel.Text = "Custom Box Properties"
        '
        'frmHubProperties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(412, 524)
        Me.Controls.Add(Me.typeLabel)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.samplePanel)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHubProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Box Type Properties"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.boxBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.boxBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents boxBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents boxStyle As System.Windows.Forms.ComboBox
    Friend WithEvents boxWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents boxBorderColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents fontButton As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents openImageDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents boxShape As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents samplePanel As System.Windows.Forms.Panel
    Friend WithEvents typeLabel As System.Windows.Forms.Label
End Class
