<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialogModelType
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
        Me.pictogram = New System.Windows.Forms.RadioButton()
        Me.genericBoxArrow = New System.Windows.Forms.RadioButton()
        Me.driverStressor = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.stateTransition = New System.Windows.Forms.RadioButton()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'pictogram
        '
        Me.pictogram.AutoSize = True
        Me.pictogram.Checked = True
        Me.pictogram.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pictogram.Location = New System.Drawing.Point(23, 57)
        Me.pictogram.Name = "pictogram"
        Me.pictogram.Size = New System.Drawing.Size(281, 24)
        Me.pictogram.TabIndex = 1
        Me.pictogram.TabStop = True
        Me.pictogram.Text = "Pictogram/Rich Picture Diagram"
        Me.pictogram.UseVisualStyleBackColor = True
        '
        'genericBoxArrow
        '
        Me.genericBoxArrow.AutoSize = True
        Me.genericBoxArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.genericBoxArrow.Location = New System.Drawing.Point(23, 128)
        Me.genericBoxArrow.Name = "genericBoxArrow"
        Me.genericBoxArrow.Size = New System.Drawing.Size(181, 24)
        Me.genericBoxArrow.TabIndex = 2
        Me.genericBoxArrow.TabStop = True
        Me.genericBoxArrow.Text = "Box/Arrow, Generic"
        Me.genericBoxArrow.UseVisualStyleBackColor = True
        '
        'driverStressor
        '
        Me.driverStressor.AutoSize = True
        Me.driverStressor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.driverStressor.Location = New System.Drawing.Point(23, 81)
        Me.driverStressor.Name = "driverStressor"
        Me.driverStressor.Size = New System.Drawing.Size(291, 24)
        Me.driverStressor.TabIndex = 3
        Me.driverStressor.TabStop = True
        Me.driverStressor.Text = "Box/Arrow, Driver/Stressor Model"
        Me.driverStressor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(327, 32)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select the visual representation you would like to build" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "initially.  You may add other types" & _
            " as you go along."
        '
        'stateTransition
        '
        Me.stateTransition.AutoSize = True
        Me.stateTransition.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stateTransition.Location = New System.Drawing.Point(23, 105)
        Me.stateTransition.Name = "stateTransition"
        Me.stateTransition.Size = New System.Drawing.Size(299, 24)
        Me.stateTransition.TabIndex = 5
        Me.stateTransition.TabStop = True
        Me.stateTransition.Text = "Box/Arrow, State/Transition Model"
        Me.stateTransition.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(286, 167)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "OK"
        '
        'dialogModelType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(365, 202)
        Me.ControlBox = False
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.stateTransition)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.driverStressor)
        Me.Controls.Add(Me.genericBoxArrow)
        Me.Controls.Add(Me.pictogram)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dialogModelType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Model Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pictogram As System.Windows.Forms.RadioButton
    Friend WithEvents genericBoxArrow As System.Windows.Forms.RadioButton
    Friend WithEvents driverStressor As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents stateTransition As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button As System.Windows.Forms.Button

End Class
