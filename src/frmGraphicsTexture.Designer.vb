<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraphicsTexture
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraphicsTexture))
        Me.textureToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.textureFlowLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.FillsTableAdapter = New CYTANOR.NewIconDatabaseDataSetTableAdapters.FillsTableAdapter()
        Me.SuspendLayout()
        '
        'textureFlowLayout
        '
        Me.textureFlowLayout.AutoScroll = True
        Me.textureFlowLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.textureFlowLayout.Location = New System.Drawing.Point(0, 0)
        Me.textureFlowLayout.Name = "textureFlowLayout"
        Me.textureFlowLayout.Size = New System.Drawing.Size(343, 282)
        Me.textureFlowLayout.TabIndex = 0
        '
        'FillsTableAdapter
        '
        Me.FillsTableAdapter.ClearBeforeFill = True
        '
        'frmGraphicsTexture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(343, 282)
        Me.Controls.Add(Me.textureFlowLayout)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraphicsTexture"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Graphics Texture"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents textureToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents textureFlowLayout As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FillsTableAdapter As CYTANOR.NewIconDatabaseDataSetTableAdapters.FillsTableAdapter
End Class
