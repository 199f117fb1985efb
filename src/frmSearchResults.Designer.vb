<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchResults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchResults))
        Me.refineTextBox = New System.Windows.Forms.TextBox
        Me.refineSearch = New System.Windows.Forms.Button
        Me.newSearch = New System.Windows.Forms.Button
        Me.searchTextbox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.resultsPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.iconToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.searchOnPanel = New System.Windows.Forms.FlowLayoutPanel
        Me.searchOn = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.partialMatch = New System.Windows.Forms.CheckBox
        Me.noneFoundLabel = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.AllIconsTableAdapter = New CYTANOR.NewIconDatabaseDataSetTableAdapters.AllIconsTableAdapter
        Me.ParentIconsTableAdapter = New CYTANOR.NewIconDatabaseDataSetTableAdapters.ParentIconsTableAdapter
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'refineTextBox
        '
        Me.refineTextBox.Location = New System.Drawing.Point(3, 62)
        Me.refineTextBox.Name = "refineTextBox"
        Me.refineTextBox.Size = New System.Drawing.Size(271, 20)
        Me.refineTextBox.TabIndex = 2
        '
        'refineSearch
        '
        Me.refineSearch.Location = New System.Drawing.Point(280, 62)
        Me.refineSearch.Name = "refineSearch"
        Me.refineSearch.Size = New System.Drawing.Size(75, 23)
        Me.refineSearch.TabIndex = 3
        Me.refineSearch.Text = "Search"
        Me.refineSearch.UseVisualStyleBackColor = True
        '
        'newSearch
        '
        Me.newSearch.Location = New System.Drawing.Point(280, 22)
        Me.newSearch.Name = "newSearch"
        Me.newSearch.Size = New System.Drawing.Size(75, 23)
        Me.newSearch.TabIndex = 1
        Me.newSearch.Text = "Search"
        Me.newSearch.UseVisualStyleBackColor = True
        '
        'searchTextbox
        '
        Me.searchTextbox.Location = New System.Drawing.Point(3, 22)
        Me.searchTextbox.Name = "searchTextbox"
        Me.searchTextbox.Size = New System.Drawing.Size(271, 20)
        Me.searchTextbox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Refine Results:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "New Database Search:"
        '
        'resultsPanel
        '
        Me.resultsPanel.AutoScroll = True
        Me.resultsPanel.BackColor = System.Drawing.Color.White
        Me.resultsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.resultsPanel.Location = New System.Drawing.Point(0, 0)
        Me.resultsPanel.Name = "resultsPanel"
        Me.resultsPanel.Size = New System.Drawing.Size(436, 192)
        Me.resultsPanel.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Results:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.searchOnPanel)
        Me.Panel1.Controls.Add(Me.searchOn)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.partialMatch)
        Me.Panel1.Controls.Add(Me.noneFoundLabel)
        Me.Panel1.Controls.Add(Me.searchTextbox)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.refineTextBox)
        Me.Panel1.Controls.Add(Me.refineSearch)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.newSearch)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(436, 196)
        Me.Panel1.TabIndex = 8
        '
        'searchOnPanel
        '
        Me.searchOnPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.searchOnPanel.Location = New System.Drawing.Point(86, 117)
        Me.searchOnPanel.Name = "searchOnPanel"
        Me.searchOnPanel.Size = New System.Drawing.Size(335, 30)
        Me.searchOnPanel.TabIndex = 12
        '
        'searchOn
        '
        Me.searchOn.AutoSize = True
        Me.searchOn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.searchOn.Location = New System.Drawing.Point(87, 117)
        Me.searchOn.Name = "searchOn"
        Me.searchOn.Size = New System.Drawing.Size(0, 16)
        Me.searchOn.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Searched On:"
        '
        'partialMatch
        '
        Me.partialMatch.AutoSize = True
        Me.partialMatch.Location = New System.Drawing.Point(3, 88)
        Me.partialMatch.Name = "partialMatch"
        Me.partialMatch.Size = New System.Drawing.Size(297, 17)
        Me.partialMatch.TabIndex = 9
        Me.partialMatch.Text = "Partial Word Matches (e.g., ""rat"" returns ""invertebRATe"")"
        Me.partialMatch.UseVisualStyleBackColor = True
        '
        'noneFoundLabel
        '
        Me.noneFoundLabel.AutoSize = True
        Me.noneFoundLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noneFoundLabel.ForeColor = System.Drawing.Color.Maroon
        Me.noneFoundLabel.Location = New System.Drawing.Point(50, 150)
        Me.noneFoundLabel.Name = "noneFoundLabel"
        Me.noneFoundLabel.Size = New System.Drawing.Size(136, 16)
        Me.noneFoundLabel.TabIndex = 8
        Me.noneFoundLabel.Text = "No matching results"
        Me.noneFoundLabel.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.resultsPanel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 192)
        Me.Panel2.TabIndex = 9
        '
        'AllIconsTableAdapter
        '
        Me.AllIconsTableAdapter.ClearBeforeFill = True
        '
        'ParentIconsTableAdapter
        '
        Me.ParentIconsTableAdapter.ClearBeforeFill = True
        '
        'frmSearchResults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(436, 388)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearchResults"
        Me.ShowInTaskbar = False
        Me.Text = "Search Results"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents refineTextBox As System.Windows.Forms.TextBox
    Friend WithEvents refineSearch As System.Windows.Forms.Button
    Friend WithEvents newSearch As System.Windows.Forms.Button
    Friend WithEvents searchTextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents resultsPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents iconToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents noneFoundLabel As System.Windows.Forms.Label
    Friend WithEvents partialMatch As System.Windows.Forms.CheckBox
    Friend WithEvents searchOn As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents searchOnPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents AllIconsTableAdapter As CYTANOR.NewIconDatabaseDataSetTableAdapters.AllIconsTableAdapter
    Friend WithEvents ParentIconsTableAdapter As CYTANOR.NewIconDatabaseDataSetTableAdapters.ParentIconsTableAdapter
End Class
