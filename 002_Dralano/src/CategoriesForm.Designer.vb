<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoriesForm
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
        Me.ButtonPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ParentCategoryLabel = New System.Windows.Forms.Label()
        Me.SecondaryCategoryLabel = New System.Windows.Forms.Label()
        Me.FieldsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.StyleHeaderLabel = New System.Windows.Forms.Label()
        Me.LabelBox1 = New System.Windows.Forms.TextBox()
        Me.StyleCombo1 = New System.Windows.Forms.ComboBox()
        Me.LabelBox2 = New System.Windows.Forms.TextBox()
        Me.LabelBox3 = New System.Windows.Forms.TextBox()
        Me.LabelBox4 = New System.Windows.Forms.TextBox()
        Me.LabelBox5 = New System.Windows.Forms.TextBox()
        Me.LabelBox6 = New System.Windows.Forms.TextBox()
        Me.LabelBox7 = New System.Windows.Forms.TextBox()
        Me.LabelBox8 = New System.Windows.Forms.TextBox()
        Me.LabelBox9 = New System.Windows.Forms.TextBox()
        Me.LabelBox10 = New System.Windows.Forms.TextBox()
        Me.StyleCombo2 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo3 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo4 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo5 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo6 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo7 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo8 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo9 = New System.Windows.Forms.ComboBox()
        Me.StyleCombo10 = New System.Windows.Forms.ComboBox()
        Me.LabelHeaderLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.CategoryCombo = New System.Windows.Forms.ComboBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.PrimaryCategoryLabel = New System.Windows.Forms.Label()
        Me.EditFieldsButton = New System.Windows.Forms.Button()
        Me.TipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.BackButton = New System.Windows.Forms.Button()
        Me.ButtonPanel.SuspendLayout()
        Me.FieldsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanel.ColumnCount = 2
        Me.ButtonPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.40984!))
        Me.ButtonPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.59016!))
        Me.ButtonPanel.Controls.Add(Me.SaveButton, 1, 0)
        Me.ButtonPanel.Controls.Add(Me.CancelButton, 0, 0)
        Me.ButtonPanel.Location = New System.Drawing.Point(395, 619)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.RowCount = 1
        Me.ButtonPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ButtonPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.ButtonPanel.Size = New System.Drawing.Size(244, 43)
        Me.ButtonPanel.TabIndex = 0
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(182, 0)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(62, 43)
        Me.SaveButton.TabIndex = 0
        Me.SaveButton.Text = "✓"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TipProvider.SetToolTip(Me.SaveButton, "Save")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(58, 43)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "🞨"
        Me.TipProvider.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ParentCategoryLabel
        '
        Me.ParentCategoryLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ParentCategoryLabel.AutoSize = True
        Me.ParentCategoryLabel.Location = New System.Drawing.Point(93, 33)
        Me.ParentCategoryLabel.Name = "ParentCategoryLabel"
        Me.ParentCategoryLabel.Size = New System.Drawing.Size(128, 20)
        Me.ParentCategoryLabel.TabIndex = 2
        Me.ParentCategoryLabel.Text = "Parent Category:"
        Me.ParentCategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SecondaryCategoryLabel
        '
        Me.SecondaryCategoryLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SecondaryCategoryLabel.AutoSize = True
        Me.SecondaryCategoryLabel.Location = New System.Drawing.Point(94, 68)
        Me.SecondaryCategoryLabel.Name = "SecondaryCategoryLabel"
        Me.SecondaryCategoryLabel.Size = New System.Drawing.Size(157, 20)
        Me.SecondaryCategoryLabel.TabIndex = 3
        Me.SecondaryCategoryLabel.Text = "Secondary Category:"
        Me.SecondaryCategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FieldsPanel
        '
        Me.FieldsPanel.ColumnCount = 2
        Me.FieldsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FieldsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 174.0!))
        Me.FieldsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.FieldsPanel.Controls.Add(Me.NotesBox, 0, 11)
        Me.FieldsPanel.Controls.Add(Me.StyleHeaderLabel, 1, 0)
        Me.FieldsPanel.Controls.Add(Me.LabelBox1, 0, 1)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo1, 1, 1)
        Me.FieldsPanel.Controls.Add(Me.LabelBox2, 0, 2)
        Me.FieldsPanel.Controls.Add(Me.LabelBox3, 0, 3)
        Me.FieldsPanel.Controls.Add(Me.LabelBox4, 0, 4)
        Me.FieldsPanel.Controls.Add(Me.LabelBox5, 0, 5)
        Me.FieldsPanel.Controls.Add(Me.LabelBox6, 0, 6)
        Me.FieldsPanel.Controls.Add(Me.LabelBox7, 0, 7)
        Me.FieldsPanel.Controls.Add(Me.LabelBox8, 0, 8)
        Me.FieldsPanel.Controls.Add(Me.LabelBox9, 0, 9)
        Me.FieldsPanel.Controls.Add(Me.LabelBox10, 0, 10)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo2, 1, 2)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo3, 1, 3)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo4, 1, 4)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo5, 1, 5)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo6, 1, 6)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo7, 1, 7)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo8, 1, 8)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo9, 1, 9)
        Me.FieldsPanel.Controls.Add(Me.StyleCombo10, 1, 10)
        Me.FieldsPanel.Controls.Add(Me.LabelHeaderLabel, 0, 0)
        Me.FieldsPanel.Location = New System.Drawing.Point(18, 152)
        Me.FieldsPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FieldsPanel.Name = "FieldsPanel"
        Me.FieldsPanel.RowCount = 12
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.FieldsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FieldsPanel.Size = New System.Drawing.Size(621, 422)
        Me.FieldsPanel.TabIndex = 6
        Me.FieldsPanel.Visible = False
        '
        'NotesBox
        '
        Me.NotesBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.NotesBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NotesBox.Enabled = False
        Me.NotesBox.Location = New System.Drawing.Point(3, 345)
        Me.NotesBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NotesBox.Multiline = True
        Me.NotesBox.Name = "NotesBox"
        Me.NotesBox.Size = New System.Drawing.Size(441, 73)
        Me.NotesBox.TabIndex = 34
        Me.NotesBox.Text = "Notes"
        '
        'StyleHeaderLabel
        '
        Me.StyleHeaderLabel.AutoSize = True
        Me.StyleHeaderLabel.ForeColor = System.Drawing.Color.DimGray
        Me.StyleHeaderLabel.Location = New System.Drawing.Point(450, 0)
        Me.StyleHeaderLabel.Name = "StyleHeaderLabel"
        Me.StyleHeaderLabel.Size = New System.Drawing.Size(60, 20)
        Me.StyleHeaderLabel.TabIndex = 2
        Me.StyleHeaderLabel.Text = "STYLE"
        '
        'LabelBox1
        '
        Me.LabelBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBox1.Location = New System.Drawing.Point(3, 35)
        Me.LabelBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox1.Name = "LabelBox1"
        Me.LabelBox1.Size = New System.Drawing.Size(441, 25)
        Me.LabelBox1.TabIndex = 5
        '
        'StyleCombo1
        '
        Me.StyleCombo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo1.FormattingEnabled = True
        Me.StyleCombo1.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo1.Location = New System.Drawing.Point(450, 35)
        Me.StyleCombo1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo1.Name = "StyleCombo1"
        Me.StyleCombo1.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo1.TabIndex = 6
        '
        'LabelBox2
        '
        Me.LabelBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox2.Location = New System.Drawing.Point(3, 66)
        Me.LabelBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox2.Name = "LabelBox2"
        Me.LabelBox2.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox2.TabIndex = 16
        '
        'LabelBox3
        '
        Me.LabelBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox3.Location = New System.Drawing.Point(3, 97)
        Me.LabelBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox3.Name = "LabelBox3"
        Me.LabelBox3.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox3.TabIndex = 17
        '
        'LabelBox4
        '
        Me.LabelBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox4.Location = New System.Drawing.Point(3, 128)
        Me.LabelBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox4.Name = "LabelBox4"
        Me.LabelBox4.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox4.TabIndex = 18
        '
        'LabelBox5
        '
        Me.LabelBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox5.Location = New System.Drawing.Point(3, 159)
        Me.LabelBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox5.Name = "LabelBox5"
        Me.LabelBox5.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox5.TabIndex = 19
        '
        'LabelBox6
        '
        Me.LabelBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox6.Location = New System.Drawing.Point(3, 190)
        Me.LabelBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox6.Name = "LabelBox6"
        Me.LabelBox6.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox6.TabIndex = 20
        '
        'LabelBox7
        '
        Me.LabelBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox7.Location = New System.Drawing.Point(3, 221)
        Me.LabelBox7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox7.Name = "LabelBox7"
        Me.LabelBox7.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox7.TabIndex = 21
        '
        'LabelBox8
        '
        Me.LabelBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox8.Location = New System.Drawing.Point(3, 252)
        Me.LabelBox8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox8.Name = "LabelBox8"
        Me.LabelBox8.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox8.TabIndex = 22
        '
        'LabelBox9
        '
        Me.LabelBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox9.Location = New System.Drawing.Point(3, 283)
        Me.LabelBox9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox9.Name = "LabelBox9"
        Me.LabelBox9.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox9.TabIndex = 23
        '
        'LabelBox10
        '
        Me.LabelBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelBox10.Location = New System.Drawing.Point(3, 314)
        Me.LabelBox10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelBox10.Name = "LabelBox10"
        Me.LabelBox10.Size = New System.Drawing.Size(441, 26)
        Me.LabelBox10.TabIndex = 24
        '
        'StyleCombo2
        '
        Me.StyleCombo2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo2.FormattingEnabled = True
        Me.StyleCombo2.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo2.Location = New System.Drawing.Point(450, 66)
        Me.StyleCombo2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo2.Name = "StyleCombo2"
        Me.StyleCombo2.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo2.TabIndex = 25
        '
        'StyleCombo3
        '
        Me.StyleCombo3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo3.FormattingEnabled = True
        Me.StyleCombo3.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo3.Location = New System.Drawing.Point(450, 97)
        Me.StyleCombo3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo3.Name = "StyleCombo3"
        Me.StyleCombo3.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo3.TabIndex = 26
        '
        'StyleCombo4
        '
        Me.StyleCombo4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo4.FormattingEnabled = True
        Me.StyleCombo4.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo4.Location = New System.Drawing.Point(450, 128)
        Me.StyleCombo4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo4.Name = "StyleCombo4"
        Me.StyleCombo4.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo4.TabIndex = 27
        '
        'StyleCombo5
        '
        Me.StyleCombo5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo5.FormattingEnabled = True
        Me.StyleCombo5.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo5.Location = New System.Drawing.Point(450, 159)
        Me.StyleCombo5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo5.Name = "StyleCombo5"
        Me.StyleCombo5.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo5.TabIndex = 28
        '
        'StyleCombo6
        '
        Me.StyleCombo6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo6.FormattingEnabled = True
        Me.StyleCombo6.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo6.Location = New System.Drawing.Point(450, 190)
        Me.StyleCombo6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo6.Name = "StyleCombo6"
        Me.StyleCombo6.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo6.TabIndex = 29
        '
        'StyleCombo7
        '
        Me.StyleCombo7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo7.FormattingEnabled = True
        Me.StyleCombo7.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo7.Location = New System.Drawing.Point(450, 221)
        Me.StyleCombo7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo7.Name = "StyleCombo7"
        Me.StyleCombo7.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo7.TabIndex = 30
        '
        'StyleCombo8
        '
        Me.StyleCombo8.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo8.FormattingEnabled = True
        Me.StyleCombo8.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo8.Location = New System.Drawing.Point(450, 252)
        Me.StyleCombo8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo8.Name = "StyleCombo8"
        Me.StyleCombo8.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo8.TabIndex = 31
        '
        'StyleCombo9
        '
        Me.StyleCombo9.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo9.FormattingEnabled = True
        Me.StyleCombo9.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo9.Location = New System.Drawing.Point(450, 283)
        Me.StyleCombo9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo9.Name = "StyleCombo9"
        Me.StyleCombo9.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo9.TabIndex = 32
        '
        'StyleCombo10
        '
        Me.StyleCombo10.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StyleCombo10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StyleCombo10.FormattingEnabled = True
        Me.StyleCombo10.Items.AddRange(New Object() {"Single Line", "Password", "Multiline"})
        Me.StyleCombo10.Location = New System.Drawing.Point(450, 314)
        Me.StyleCombo10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StyleCombo10.Name = "StyleCombo10"
        Me.StyleCombo10.Size = New System.Drawing.Size(168, 28)
        Me.StyleCombo10.TabIndex = 33
        '
        'LabelHeaderLabel
        '
        Me.LabelHeaderLabel.AutoSize = True
        Me.LabelHeaderLabel.ForeColor = System.Drawing.Color.DimGray
        Me.LabelHeaderLabel.Location = New System.Drawing.Point(3, 0)
        Me.LabelHeaderLabel.Name = "LabelHeaderLabel"
        Me.LabelHeaderLabel.Size = New System.Drawing.Size(296, 20)
        Me.LabelHeaderLabel.TabIndex = 1
        Me.LabelHeaderLabel.Text = "LABEL (enter default label/name of field)"
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(29, 588)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(183, 20)
        Me.HintLabel.TabIndex = 10
        Me.HintLabel.Text = "empty labels are skipped"
        '
        'CategoryCombo
        '
        Me.CategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryCombo.FormattingEnabled = True
        Me.CategoryCombo.Location = New System.Drawing.Point(265, 63)
        Me.CategoryCombo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoryCombo.Name = "CategoryCombo"
        Me.CategoryCombo.Size = New System.Drawing.Size(266, 28)
        Me.CategoryCombo.TabIndex = 13
        '
        'BrowseButton
        '
        Me.BrowseButton.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.Location = New System.Drawing.Point(540, 63)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(35, 31)
        Me.BrowseButton.TabIndex = 14
        Me.BrowseButton.Text = "..."
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'PrimaryCategoryLabel
        '
        Me.PrimaryCategoryLabel.AutoSize = True
        Me.PrimaryCategoryLabel.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryCategoryLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryCategoryLabel.Location = New System.Drawing.Point(279, 28)
        Me.PrimaryCategoryLabel.Name = "PrimaryCategoryLabel"
        Me.PrimaryCategoryLabel.Size = New System.Drawing.Size(197, 25)
        Me.PrimaryCategoryLabel.TabIndex = 16
        Me.PrimaryCategoryLabel.Text = "Primary Category"
        '
        'EditFieldsButton
        '
        Me.EditFieldsButton.Location = New System.Drawing.Point(18, 112)
        Me.EditFieldsButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EditFieldsButton.Name = "EditFieldsButton"
        Me.EditFieldsButton.Size = New System.Drawing.Size(622, 32)
        Me.EditFieldsButton.TabIndex = 20
        Me.EditFieldsButton.Text = "Edit standard field properties"
        Me.EditFieldsButton.UseVisualStyleBackColor = True
        '
        'BackButton
        '
        Me.BackButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BackButton.BackColor = System.Drawing.Color.Transparent
        Me.BackButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BackButton.FlatAppearance.BorderSize = 0
        Me.BackButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BackButton.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackButton.Location = New System.Drawing.Point(18, 619)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(60, 48)
        Me.BackButton.TabIndex = 15
        Me.BackButton.Text = "🠄"
        Me.BackButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TipProvider.SetToolTip(Me.BackButton, "Close")
        Me.BackButton.UseVisualStyleBackColor = False
        '
        'CategoriesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(661, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.EditFieldsButton)
        Me.Controls.Add(Me.PrimaryCategoryLabel)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.CategoryCombo)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.FieldsPanel)
        Me.Controls.Add(Me.SecondaryCategoryLabel)
        Me.Controls.Add(Me.ParentCategoryLabel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CategoriesForm"
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confidential Categories"
        Me.ButtonPanel.ResumeLayout(False)
        Me.FieldsPanel.ResumeLayout(False)
        Me.FieldsPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPanel As TableLayoutPanel
    Friend WithEvents SaveButton As Button
    Friend WithEvents CancelButton As Button
    Friend WithEvents ParentCategoryLabel As Label
    Friend WithEvents SecondaryCategoryLabel As Label
    Friend WithEvents FieldsPanel As TableLayoutPanel
    Friend WithEvents StyleHeaderLabel As Label
    Friend WithEvents LabelHeaderLabel As Label
    Friend WithEvents LabelBox1 As TextBox
    Friend WithEvents StyleCombo1 As ComboBox
    Friend WithEvents LabelBox2 As TextBox
    Friend WithEvents LabelBox3 As TextBox
    Friend WithEvents LabelBox4 As TextBox
    Friend WithEvents LabelBox5 As TextBox
    Friend WithEvents LabelBox6 As TextBox
    Friend WithEvents LabelBox7 As TextBox
    Friend WithEvents LabelBox8 As TextBox
    Friend WithEvents LabelBox9 As TextBox
    Friend WithEvents LabelBox10 As TextBox
    Friend WithEvents StyleCombo2 As ComboBox
    Friend WithEvents StyleCombo3 As ComboBox
    Friend WithEvents StyleCombo4 As ComboBox
    Friend WithEvents StyleCombo5 As ComboBox
    Friend WithEvents StyleCombo6 As ComboBox
    Friend WithEvents StyleCombo7 As ComboBox
    Friend WithEvents StyleCombo8 As ComboBox
    Friend WithEvents StyleCombo9 As ComboBox
    Friend WithEvents StyleCombo10 As ComboBox
    Friend WithEvents HintLabel As Label
    Friend WithEvents CategoryCombo As ComboBox
    Friend WithEvents BrowseButton As Button
    Friend WithEvents BackButton As Button
    Friend WithEvents PrimaryCategoryLabel As Label
    Friend WithEvents EditFieldsButton As Button
    Friend WithEvents NotesBox As TextBox
    Friend WithEvents TipProvider As ToolTip
End Class
