<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizard0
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.noviceRadio = New System.Windows.Forms.RadioButton
        Me.experiencedRadio = New System.Windows.Forms.RadioButton
        Me.expertRadio = New System.Windows.Forms.RadioButton
        Me.openRadio = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(126, 170)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "How would you like to begin?"
        '
        'noviceRadio
        '
        Me.noviceRadio.AutoSize = True
        Me.noviceRadio.Checked = True
        Me.noviceRadio.Location = New System.Drawing.Point(36, 46)
        Me.noviceRadio.Name = "noviceRadio"
        Me.noviceRadio.Size = New System.Drawing.Size(220, 17)
        Me.noviceRadio.TabIndex = 1
        Me.noviceRadio.TabStop = True
        Me.noviceRadio.Text = "Novice: introduce me to the models"
        Me.noviceRadio.UseVisualStyleBackColor = True
        '
        'experiencedRadio
        '
        Me.experiencedRadio.AutoSize = True
        Me.experiencedRadio.Location = New System.Drawing.Point(36, 74)
        Me.experiencedRadio.Name = "experiencedRadio"
        Me.experiencedRadio.Size = New System.Drawing.Size(220, 17)
        Me.experiencedRadio.TabIndex = 2
        Me.experiencedRadio.Text = "Experienced: work from the checklist"
        Me.experiencedRadio.UseVisualStyleBackColor = True
        '
        'expertRadio
        '
        Me.expertRadio.AutoSize = True
        Me.expertRadio.Location = New System.Drawing.Point(36, 102)
        Me.expertRadio.Name = "expertRadio"
        Me.expertRadio.Size = New System.Drawing.Size(220, 17)
        Me.expertRadio.TabIndex = 3
        Me.expertRadio.Text = "Expert: start a new model"
        Me.expertRadio.UseVisualStyleBackColor = True
        '
        'openRadio
        '
        Me.openRadio.AutoSize = True
        Me.openRadio.Location = New System.Drawing.Point(36, 130)
        Me.openRadio.Name = "openRadio"
        Me.openRadio.Size = New System.Drawing.Size(220, 17)
        Me.openRadio.TabIndex = 4
        Me.openRadio.Text = "Open an existing model"
        Me.openRadio.UseVisualStyleBackColor = True
        '
        'frmWizard0
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 205)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.openRadio)
        Me.Controls.Add(Me.expertRadio)
        Me.Controls.Add(Me.experiencedRadio)
        Me.Controls.Add(Me.noviceRadio)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizard0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Getting Started"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents noviceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents experiencedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents expertRadio As System.Windows.Forms.RadioButton
    Friend WithEvents openRadio As System.Windows.Forms.RadioButton

End Class
