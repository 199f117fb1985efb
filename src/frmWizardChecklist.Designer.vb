<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWizardChecklist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWizardChecklist))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.RichTextBox8 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RichTextBox9 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.CheckedListBox2 = New System.Windows.Forms.CheckedListBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.RichTextBox10 = New System.Windows.Forms.RichTextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.CheckedListBox3 = New System.Windows.Forms.CheckedListBox
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.RichTextBox11 = New System.Windows.Forms.RichTextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.CheckedListBox4 = New System.Windows.Forms.CheckedListBox
        Me.RichTextBox4 = New System.Windows.Forms.RichTextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.RichTextBox12 = New System.Windows.Forms.RichTextBox
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.CheckedListBox5 = New System.Windows.Forms.CheckedListBox
        Me.RichTextBox5 = New System.Windows.Forms.RichTextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.RichTextBox13 = New System.Windows.Forms.RichTextBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.CheckedListBox6 = New System.Windows.Forms.CheckedListBox
        Me.RichTextBox6 = New System.Windows.Forms.RichTextBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.RichTextBox14 = New System.Windows.Forms.RichTextBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.CheckedListBox7 = New System.Windows.Forms.CheckedListBox
        Me.RichTextBox7 = New System.Windows.Forms.RichTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.clearAll = New System.Windows.Forms.Button
        Me.markAll = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(3, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(742, 414)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RichTextBox8)
        Me.TabPage1.Controls.Add(Me.RichTextBox1)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.CheckedListBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(734, 388)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Objectives"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'RichTextBox8
        '
        Me.RichTextBox8.BackColor = System.Drawing.Color.White
        Me.RichTextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox8.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox8.Name = "RichTextBox8"
        Me.RichTextBox8.ReadOnly = True
        Me.RichTextBox8.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox8.TabIndex = 4
        Me.RichTextBox8.Text = "Have You Considered..."
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = "Step 1:  State the model objectives"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(202, 341)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Next"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Items.AddRange(New Object() {"The project goals (""Reduce flood risk to ..."", ""Restore habitat for...""", "Interests of other partners and stakeholders (""Create recreational park"", ""Preserve farm" & _
                    " land"")", "The project's broader regional or national implications (""a key component in Everg" & _
                    "lades Restoration"")"})
        Me.CheckedListBox1.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RichTextBox9)
        Me.TabPage2.Controls.Add(Me.RichTextBox2)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.CheckedListBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(734, 388)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Scope"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RichTextBox9
        '
        Me.RichTextBox9.BackColor = System.Drawing.Color.White
        Me.RichTextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox9.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox9.Name = "RichTextBox9"
        Me.RichTextBox9.ReadOnly = True
        Me.RichTextBox9.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox9.TabIndex = 4
        Me.RichTextBox9.Text = "Can You identify..."
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.White
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox2.TabIndex = 3
        Me.RichTextBox2.Text = "Step 2:  Bound the system of interest"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(202, 341)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Next"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(111, 341)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Previous"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckedListBox2
        '
        Me.CheckedListBox2.CheckOnClick = True
        Me.CheckedListBox2.FormattingEnabled = True
        Me.CheckedListBox2.Items.AddRange(New Object() {"The scope of interests (""impacts are within Chesapeake Bay"", vs. ""The entire Chesapeake " & _
                    "watershed"")", "The limits of the Corp’s involvement (""Does the Corps possess the regulatory authority" & _
                    " to..."")", "The limits of partner’s or stakeholders’ involvement (""Partner agency can prescr" & _
                    "ibe best..."")"})
        Me.CheckedListBox2.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox2.Name = "CheckedListBox2"
        Me.CheckedListBox2.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RichTextBox10)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.Controls.Add(Me.CheckedListBox3)
        Me.TabPage3.Controls.Add(Me.RichTextBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(734, 388)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Critical Components"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'RichTextBox10
        '
        Me.RichTextBox10.BackColor = System.Drawing.Color.White
        Me.RichTextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox10.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox10.Name = "RichTextBox10"
        Me.RichTextBox10.ReadOnly = True
        Me.RichTextBox10.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox10.TabIndex = 4
        Me.RichTextBox10.Text = "Can you identify..."
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(202, 341)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Next"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(111, 341)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Previous"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CheckedListBox3
        '
        Me.CheckedListBox3.CheckOnClick = True
        Me.CheckedListBox3.FormattingEnabled = True
        Me.CheckedListBox3.Items.AddRange(New Object() {"Relevant physical features of the landscape (rivers, riparian zones, etc.)", "Biological components that are impacted by the project (threatened species due to loss of h" & _
                    "abitat)", "Anthropogenic and environmental inputs to the system ( runoff into watershed, chemica" & _
                    "l pollution)", "Key natural or human induced processes in the system (eutrophication, erosion, etc" & _
                    ".)"})
        Me.CheckedListBox3.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox3.Name = "CheckedListBox3"
        Me.CheckedListBox3.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox3.TabIndex = 1
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.Color.White
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox3.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox3.TabIndex = 0
        Me.RichTextBox3.Text = "Step 3:  Identify critical model components within the system of interest"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.RichTextBox11)
        Me.TabPage4.Controls.Add(Me.Button9)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.CheckedListBox4)
        Me.TabPage4.Controls.Add(Me.RichTextBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(734, 388)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Relationships"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'RichTextBox11
        '
        Me.RichTextBox11.BackColor = System.Drawing.Color.White
        Me.RichTextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox11.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox11.Name = "RichTextBox11"
        Me.RichTextBox11.ReadOnly = True
        Me.RichTextBox11.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox11.TabIndex = 4
        Me.RichTextBox11.Text = "Have you identified..."
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(202, 341)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Next"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(111, 341)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Previous"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'CheckedListBox4
        '
        Me.CheckedListBox4.CheckOnClick = True
        Me.CheckedListBox4.FormattingEnabled = True
        Me.CheckedListBox4.Items.AddRange(New Object() {"Stressors/drivers", "System response (dam alters flow alters fish habitat)"})
        Me.CheckedListBox4.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox4.Name = "CheckedListBox4"
        Me.CheckedListBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckedListBox4.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox4.TabIndex = 1
        Me.CheckedListBox4.ThreeDCheckBoxes = True
        '
        'RichTextBox4
        '
        Me.RichTextBox4.BackColor = System.Drawing.Color.White
        Me.RichTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox4.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox4.Name = "RichTextBox4"
        Me.RichTextBox4.ReadOnly = True
        Me.RichTextBox4.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox4.TabIndex = 0
        Me.RichTextBox4.Text = "Step 4:  Articulate the relationships among the components of interest"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.RichTextBox12)
        Me.TabPage5.Controls.Add(Me.Button11)
        Me.TabPage5.Controls.Add(Me.Button10)
        Me.TabPage5.Controls.Add(Me.CheckedListBox5)
        Me.TabPage5.Controls.Add(Me.RichTextBox5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(734, 388)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Represent Visually"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'RichTextBox12
        '
        Me.RichTextBox12.BackColor = System.Drawing.Color.White
        Me.RichTextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox12.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox12.Name = "RichTextBox12"
        Me.RichTextBox12.ReadOnly = True
        Me.RichTextBox12.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox12.TabIndex = 4
        Me.RichTextBox12.Text = "Also Consider your..."
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(202, 341)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 3
        Me.Button11.Text = "Next"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(111, 341)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "Previous"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'CheckedListBox5
        '
        Me.CheckedListBox5.CheckOnClick = True
        Me.CheckedListBox5.FormattingEnabled = True
        Me.CheckedListBox5.Items.AddRange(New Object() {"Target audience and the appropriate visual display (pictogram for stakeholders OR box/arr" & _
                    "ow for drivers)", "Use of model documentation to provide notes on the model (narrative descriptio" & _
                    "n of components/processes)", "Included references and justifications", "Explaination of important components using visual clue" & _
                    "s (thicker lines denote significant relationships)"})
        Me.CheckedListBox5.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox5.Name = "CheckedListBox5"
        Me.CheckedListBox5.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox5.TabIndex = 1
        '
        'RichTextBox5
        '
        Me.RichTextBox5.BackColor = System.Drawing.Color.White
        Me.RichTextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox5.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox5.Name = "RichTextBox5"
        Me.RichTextBox5.ReadOnly = True
        Me.RichTextBox5.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox5.TabIndex = 0
        Me.RichTextBox5.Text = "Step 5:  Represent the conceptual model"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.RichTextBox13)
        Me.TabPage6.Controls.Add(Me.Button13)
        Me.TabPage6.Controls.Add(Me.Button12)
        Me.TabPage6.Controls.Add(Me.CheckedListBox6)
        Me.TabPage6.Controls.Add(Me.RichTextBox6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(734, 388)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Expected Behavior"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'RichTextBox13
        '
        Me.RichTextBox13.BackColor = System.Drawing.Color.White
        Me.RichTextBox13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox13.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox13.Name = "RichTextBox13"
        Me.RichTextBox13.ReadOnly = True
        Me.RichTextBox13.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox13.TabIndex = 4
        Me.RichTextBox13.Text = "Don't forget to..."
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(202, 341)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 3
        Me.Button13.Text = "Next"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(111, 341)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 2
        Me.Button12.Text = "Previous"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'CheckedListBox6
        '
        Me.CheckedListBox6.CheckOnClick = True
        Me.CheckedListBox6.FormattingEnabled = True
        Me.CheckedListBox6.Items.AddRange(New Object() {"Document what might happen under different scenarios, and provide references", "Look for similar projects that have been completed. What can be learned from what has alre" & _
                    "ady been done?", "Identify how the system might change without Corps involvement (naturally or by other parties)", "Begin to identify possible management strategies. What might be change during project i" & _
                    "mplementation?", "Develop additional visualizations or narratives for alternate management scenarios."})
        Me.CheckedListBox6.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox6.Name = "CheckedListBox6"
        Me.CheckedListBox6.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox6.TabIndex = 1
        '
        'RichTextBox6
        '
        Me.RichTextBox6.BackColor = System.Drawing.Color.White
        Me.RichTextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox6.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox6.Name = "RichTextBox6"
        Me.RichTextBox6.ReadOnly = True
        Me.RichTextBox6.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox6.TabIndex = 0
        Me.RichTextBox6.Text = "Step 6:  Describe the expected pattern of model behavior"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.RichTextBox14)
        Me.TabPage7.Controls.Add(Me.Button14)
        Me.TabPage7.Controls.Add(Me.CheckedListBox7)
        Me.TabPage7.Controls.Add(Me.RichTextBox7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(734, 388)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Test, Review, Revise"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'RichTextBox14
        '
        Me.RichTextBox14.BackColor = System.Drawing.Color.White
        Me.RichTextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox14.Location = New System.Drawing.Point(70, 72)
        Me.RichTextBox14.Name = "RichTextBox14"
        Me.RichTextBox14.ReadOnly = True
        Me.RichTextBox14.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox14.TabIndex = 3
        Me.RichTextBox14.Text = "Finally, review and identify..."
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(111, 341)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 23)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "Previous"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'CheckedListBox7
        '
        Me.CheckedListBox7.CheckOnClick = True
        Me.CheckedListBox7.FormattingEnabled = True
        Me.CheckedListBox7.Items.AddRange(New Object() {"The objectives:  does the model facilitate the consideration of management plans to these" & _
                    " ends?", "Additional data needed to make appropriate management decisions (Do we know enough ab" & _
                    "out the system)?", "Confidence limits can be applied to management strategies:  again, does suffic" & _
                    "ient data exit?", "Critical environmental thresholds that should be considered", "To Insure the model is adequately documented with a narrative description, includ" & _
                    "ing your assumptions.", "To Make sure the model is substantiated with references, justification", "To Compare to similar systems/projects:  is there something we missed?", "The model to determine...  Does it need to be revised?"})
        Me.CheckedListBox7.Location = New System.Drawing.Point(70, 103)
        Me.CheckedListBox7.Name = "CheckedListBox7"
        Me.CheckedListBox7.Size = New System.Drawing.Size(570, 199)
        Me.CheckedListBox7.TabIndex = 1
        Me.CheckedListBox7.ThreeDCheckBoxes = True
        '
        'RichTextBox7
        '
        Me.RichTextBox7.BackColor = System.Drawing.Color.White
        Me.RichTextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox7.Location = New System.Drawing.Point(70, 20)
        Me.RichTextBox7.Name = "RichTextBox7"
        Me.RichTextBox7.ReadOnly = True
        Me.RichTextBox7.Size = New System.Drawing.Size(570, 25)
        Me.RichTextBox7.TabIndex = 0
        Me.RichTextBox7.Text = "Step 7:  Test, review, and revise as needed"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(649, 425)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(563, 425)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 28)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Verify All"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'clearAll
        '
        Me.clearAll.Location = New System.Drawing.Point(7, 428)
        Me.clearAll.Name = "clearAll"
        Me.clearAll.Size = New System.Drawing.Size(75, 23)
        Me.clearAll.TabIndex = 3
        Me.clearAll.Text = "Clear All"
        Me.clearAll.UseVisualStyleBackColor = True
        '
        'markAll
        '
        Me.markAll.Location = New System.Drawing.Point(88, 428)
        Me.markAll.Name = "markAll"
        Me.markAll.Size = New System.Drawing.Size(75, 23)
        Me.markAll.TabIndex = 4
        Me.markAll.Text = "Mark All"
        Me.markAll.UseVisualStyleBackColor = True
        '
        'frmWizardChecklist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(741, 462)
        Me.Controls.Add(Me.markAll)
        Me.Controls.Add(Me.clearAll)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWizardChecklist"
        Me.ShowInTaskbar = False
        Me.Text = "Conceptual Model Check List"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckedListBox2 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckedListBox3 As System.Windows.Forms.CheckedListBox
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckedListBox4 As System.Windows.Forms.CheckedListBox
    Friend WithEvents RichTextBox4 As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckedListBox5 As System.Windows.Forms.CheckedListBox
    Friend WithEvents RichTextBox5 As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckedListBox6 As System.Windows.Forms.CheckedListBox
    Friend WithEvents RichTextBox6 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox7 As System.Windows.Forms.RichTextBox
    Friend WithEvents CheckedListBox7 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox8 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox9 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox10 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox11 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox12 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox13 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox14 As System.Windows.Forms.RichTextBox
    Friend WithEvents clearAll As System.Windows.Forms.Button
    Friend WithEvents markAll As System.Windows.Forms.Button
End Class
