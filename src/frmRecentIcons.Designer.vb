<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecentIcons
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecentIcons))
        Me.iconFlow = New System.Windows.Forms.FlowLayoutPanel
        Me.iconToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'iconFlow
        '
        Me.iconFlow.AutoScroll = True
        Me.iconFlow.BackColor = System.Drawing.Color.White
        Me.iconFlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iconFlow.Location = New System.Drawing.Point(0, 0)
        Me.iconFlow.Name = "iconFlow"
        Me.iconFlow.Size = New System.Drawing.Size(292, 266)
        Me.iconFlow.TabIndex = 0
        '
        'frmRecentIcons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.iconFlow)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmRecentIcons"
        Me.ShowInTaskbar = False
        Me.Text = "Recently Added Icons"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents iconFlow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents iconToolTip As System.Windows.Forms.ToolTip
End Class
