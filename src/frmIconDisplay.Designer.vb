<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIconDisplay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIconDisplay))
        Me.iconDisplayFlowPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.iconToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AllIconsTableAdapter = New CYTANOR.NewIconDatabaseDataSetTableAdapters.AllIconsTableAdapter
        Me.SuspendLayout()
        '
        'iconDisplayFlowPanel
        '
        Me.iconDisplayFlowPanel.AutoScroll = True
        Me.iconDisplayFlowPanel.BackColor = System.Drawing.Color.White
        Me.iconDisplayFlowPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iconDisplayFlowPanel.Location = New System.Drawing.Point(0, 0)
        Me.iconDisplayFlowPanel.Name = "iconDisplayFlowPanel"
        Me.iconDisplayFlowPanel.Size = New System.Drawing.Size(323, 266)
        Me.iconDisplayFlowPanel.TabIndex = 0
        '
        'AllIconsTableAdapter
        '
        Me.AllIconsTableAdapter.ClearBeforeFill = True
        '
        'frmIconDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 266)
        Me.Controls.Add(Me.iconDisplayFlowPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIconDisplay"
        Me.ShowInTaskbar = False
        Me.Text = "frmIconDisplay"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents iconDisplayFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents iconToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents AllIconsTableAdapter As CYTANOR.NewIconDatabaseDataSetTableAdapters.AllIconsTableAdapter
End Class
