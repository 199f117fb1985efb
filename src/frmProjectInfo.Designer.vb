<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjectInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjectInfo))
        Me.projectNameLabel = New System.Windows.Forms.Label
        Me.projectLocationLabel = New System.Windows.Forms.Label
        Me.stakeholdersLabel = New System.Windows.Forms.Label
        Me.modelDevelopLabel = New System.Windows.Forms.Label
        Me.projectNameText = New System.Windows.Forms.TextBox
        Me.locationText = New System.Windows.Forms.TextBox
        Me.stakeholdersText = New System.Windows.Forms.TextBox
        Me.developText = New System.Windows.Forms.TextBox
        Me.okButton = New System.Windows.Forms.Button
        Me.closeButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'projectNameLabel
        '
        Me.projectNameLabel.AutoSize = True
        Me.projectNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.projectNameLabel.Location = New System.Drawing.Point(70, 22)
        Me.projectNameLabel.Name = "projectNameLabel"
        Me.projectNameLabel.Size = New System.Drawing.Size(129, 24)
        Me.projectNameLabel.TabIndex = 0
        Me.projectNameLabel.Text = "Project Name:"
        Me.projectNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'projectLocationLabel
        '
        Me.projectLocationLabel.AutoSize = True
        Me.projectLocationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.projectLocationLabel.Location = New System.Drawing.Point(9, 58)
        Me.projectLocationLabel.Name = "projectLocationLabel"
        Me.projectLocationLabel.Size = New System.Drawing.Size(190, 24)
        Me.projectLocationLabel.TabIndex = 1
        Me.projectLocationLabel.Text = "Geographic Location:"
        Me.projectLocationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'stakeholdersLabel
        '
        Me.stakeholdersLabel.AutoSize = True
        Me.stakeholdersLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stakeholdersLabel.Location = New System.Drawing.Point(75, 92)
        Me.stakeholdersLabel.Name = "stakeholdersLabel"
        Me.stakeholdersLabel.Size = New System.Drawing.Size(124, 24)
        Me.stakeholdersLabel.TabIndex = 2
        Me.stakeholdersLabel.Text = "Stakeholders:"
        Me.stakeholdersLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'modelDevelopLabel
        '
        Me.modelDevelopLabel.AutoSize = True
        Me.modelDevelopLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modelDevelopLabel.Location = New System.Drawing.Point(24, 127)
        Me.modelDevelopLabel.Name = "modelDevelopLabel"
        Me.modelDevelopLabel.Size = New System.Drawing.Size(175, 48)
        Me.modelDevelopLabel.TabIndex = 3
        Me.modelDevelopLabel.Text = "Model Developers:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(e.g., your name" & _
            "(s))"
        Me.modelDevelopLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'projectNameText
        '
        Me.projectNameText.Location = New System.Drawing.Point(206, 25)
        Me.projectNameText.Name = "projectNameText"
        Me.projectNameText.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.projectNameText.Size = New System.Drawing.Size(325, 20)
        Me.projectNameText.TabIndex = 4
        '
        'locationText
        '
        Me.locationText.Location = New System.Drawing.Point(206, 58)
        Me.locationText.Name = "locationText"
        Me.locationText.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.locationText.Size = New System.Drawing.Size(325, 20)
        Me.locationText.TabIndex = 5
        '
        'stakeholdersText
        '
        Me.stakeholdersText.Location = New System.Drawing.Point(206, 92)
        Me.stakeholdersText.Name = "stakeholdersText"
        Me.stakeholdersText.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.stakeholdersText.Size = New System.Drawing.Size(325, 20)
        Me.stakeholdersText.TabIndex = 6
        '
        'developText
        '
        Me.developText.Location = New System.Drawing.Point(205, 127)
        Me.developText.Name = "developText"
        Me.developText.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.developText.Size = New System.Drawing.Size(325, 20)
        Me.developText.TabIndex = 7
        '
        'okButton
        '
        Me.okButton.Location = New System.Drawing.Point(381, 189)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(75, 23)
        Me.okButton.TabIndex = 8
        Me.okButton.Text = "OK"
        Me.okButton.UseVisualStyleBackColor = True
        '
        'closeButton
        '
        Me.closeButton.Location = New System.Drawing.Point(462, 189)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(75, 23)
        Me.closeButton.TabIndex = 9
        Me.closeButton.Text = "Close"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'frmProjectInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(549, 224)
        Me.Controls.Add(Me.closeButton)
        Me.Controls.Add(Me.okButton)
        Me.Controls.Add(Me.developText)
        Me.Controls.Add(Me.stakeholdersText)
        Me.Controls.Add(Me.locationText)
        Me.Controls.Add(Me.projectNameText)
        Me.Controls.Add(Me.modelDevelopLabel)
        Me.Controls.Add(Me.stakeholdersLabel)
        Me.Controls.Add(Me.projectLocationLabel)
        Me.Controls.Add(Me.projectNameLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProjectInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents projectNameLabel As System.Windows.Forms.Label
    Friend WithEvents projectLocationLabel As System.Windows.Forms.Label
    Friend WithEvents stakeholdersLabel As System.Windows.Forms.Label
    Friend WithEvents modelDevelopLabel As System.Windows.Forms.Label
    Friend WithEvents projectNameText As System.Windows.Forms.TextBox
    Friend WithEvents locationText As System.Windows.Forms.TextBox
    Friend WithEvents stakeholdersText As System.Windows.Forms.TextBox
    Friend WithEvents developText As System.Windows.Forms.TextBox
    Friend WithEvents okButton As System.Windows.Forms.Button
    Friend WithEvents closeButton As System.Windows.Forms.Button
End Class
