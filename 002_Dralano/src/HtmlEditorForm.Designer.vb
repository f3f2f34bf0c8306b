<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HtmlEditorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HtmlEditorForm))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.SubjectBox = New System.Windows.Forms.TextBox()
        Me.SubjectLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.SelectorBox = New SensitivityPicker()
        Me.ArchivedCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.panCategory = New System.Windows.Forms.Panel()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.CancelEditButton = New System.Windows.Forms.Button()
        Me.toolStripToolBar = New System.Windows.Forms.ToolStrip()
        Me.FontNameBox = New System.Windows.Forms.ToolStripComboBox()
        Me.FontSizeBox = New System.Windows.Forms.ToolStripComboBox()
        Me.BoldButton = New System.Windows.Forms.ToolStripButton()
        Me.ItalicButton = New System.Windows.Forms.ToolStripButton()
        Me.UnderlineButton = New System.Windows.Forms.ToolStripButton()
        Me.ForeColorButton = New System.Windows.Forms.ToolStripButton()
        Me.BackColorButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparatorFont = New System.Windows.Forms.ToolStripSeparator()
        Me.NumberedListButton = New System.Windows.Forms.ToolStripButton()
        Me.BulletedListButton = New System.Windows.Forms.ToolStripButton()
        Me.OutdentButton = New System.Windows.Forms.ToolStripButton()
        Me.IndentButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparatorFormat = New System.Windows.Forms.ToolStripSeparator()
        Me.AlignLeftButton = New System.Windows.Forms.ToolStripButton()
        Me.CenterButton = New System.Windows.Forms.ToolStripButton()
        Me.AlignRightButton = New System.Windows.Forms.ToolStripButton()
        Me.JustifyButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparatorAlign = New System.Windows.Forms.ToolStripSeparator()
        Me.HorizontalLineButton = New System.Windows.Forms.ToolStripButton()
        Me.HyperlinkButton = New System.Windows.Forms.ToolStripButton()
        Me.PictureButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteButton = New System.Windows.Forms.ToolStripButton()
        Me.EditorBrowser = New HtmlBrowser()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.HeaderPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.panCategory.SuspendLayout()
        Me.toolStripToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.SubjectBox)
        Me.HeaderPanel.Controls.Add(Me.SubjectLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(15, 15)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(1273, 60)
        Me.HeaderPanel.TabIndex = 1
        '
        'SubjectBox
        '
        Me.SubjectBox.AcceptsReturn = True
        Me.SubjectBox.BackColor = System.Drawing.SystemColors.Window
        Me.SubjectBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SubjectBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SubjectBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SubjectBox.Location = New System.Drawing.Point(173, 15)
        Me.SubjectBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SubjectBox.MaxLength = 0
        Me.SubjectBox.Name = "SubjectBox"
        Me.SubjectBox.Size = New System.Drawing.Size(916, 29)
        Me.SubjectBox.TabIndex = 22
        '
        'SubjectLabel
        '
        Me.SubjectLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubjectLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubjectLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SubjectLabel.ForeColor = System.Drawing.Color.Blue
        Me.SubjectLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SubjectLabel.Location = New System.Drawing.Point(20, 20)
        Me.SubjectLabel.Name = "SubjectLabel"
        Me.SubjectLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubjectLabel.Size = New System.Drawing.Size(148, 21)
        Me.SubjectLabel.TabIndex = 23
        Me.SubjectLabel.Text = "Subject:"
        Me.SubjectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.SelectorBox)
        Me.FooterPanel.Controls.Add(Me.ArchivedCheckBox)
        Me.FooterPanel.Controls.Add(Me.SaveButton)
        Me.FooterPanel.Controls.Add(Me.panCategory)
        Me.FooterPanel.Controls.Add(Me.CancelEditButton)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPanel.Location = New System.Drawing.Point(15, 673)
        Me.FooterPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FooterPanel.Name = "FooterPanel"
        Me.FooterPanel.Size = New System.Drawing.Size(1273, 60)
        Me.FooterPanel.TabIndex = 2
        '
        'SelectorBox
        '
        Me.SelectorBox.Location = New System.Drawing.Point(781, 13)
        Me.SelectorBox.Name = "SelectorBox"
        Me.SelectorBox.Size = New System.Drawing.Size(250, 32)
        Me.SelectorBox.TabIndex = 39
        '
        'ArchivedCheckBox
        '
        Me.ArchivedCheckBox.AutoSize = True
        Me.ArchivedCheckBox.Location = New System.Drawing.Point(663, 17)
        Me.ArchivedCheckBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ArchivedCheckBox.Name = "ArchivedCheckBox"
        Me.ArchivedCheckBox.Size = New System.Drawing.Size(96, 24)
        Me.ArchivedCheckBox.TabIndex = 37
        Me.ArchivedCheckBox.Tag = "txt_private"
        Me.ArchivedCheckBox.Text = "Archived"
        Me.ToolTips.SetToolTip(Me.ArchivedCheckBox, "Archive item")
        Me.ArchivedCheckBox.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.Color.Green
        Me.SaveButton.Location = New System.Drawing.Point(1205, 0)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(68, 60)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "✓"
        Me.ToolTips.SetToolTip(Me.SaveButton, "Save")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'panCategory
        '
        Me.panCategory.Controls.Add(Me.CategoryComboBox)
        Me.panCategory.Controls.Add(Me.CategoryLabel)
        Me.panCategory.Location = New System.Drawing.Point(115, 11)
        Me.panCategory.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panCategory.Name = "panCategory"
        Me.panCategory.Size = New System.Drawing.Size(529, 36)
        Me.panCategory.TabIndex = 28
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryComboBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.CategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CategoryComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CategoryComboBox.Location = New System.Drawing.Point(267, 0)
        Me.CategoryComboBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryComboBox.Size = New System.Drawing.Size(262, 29)
        Me.CategoryComboBox.TabIndex = 27
        '
        'CategoryLabel
        '
        Me.CategoryLabel.BackColor = System.Drawing.Color.Transparent
        Me.CategoryLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CategoryLabel.ForeColor = System.Drawing.Color.Blue
        Me.CategoryLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CategoryLabel.Location = New System.Drawing.Point(3, 3)
        Me.CategoryLabel.Name = "CategoryLabel"
        Me.CategoryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryLabel.Size = New System.Drawing.Size(256, 21)
        Me.CategoryLabel.TabIndex = 29
        Me.CategoryLabel.Text = "Category"
        Me.CategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CancelEditButton
        '
        Me.CancelEditButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelEditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelEditButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelEditButton.FlatAppearance.BorderSize = 0
        Me.CancelEditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelEditButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelEditButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelEditButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelEditButton.Name = "CancelEditButton"
        Me.CancelEditButton.Size = New System.Drawing.Size(68, 60)
        Me.CancelEditButton.TabIndex = 10
        Me.CancelEditButton.Text = "🞨"
        Me.ToolTips.SetToolTip(Me.CancelEditButton, "Cancel")
        Me.CancelEditButton.UseVisualStyleBackColor = False
        '
        'toolStripToolBar
        '
        Me.toolStripToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolStripToolBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.toolStripToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontNameBox, Me.FontSizeBox, Me.BoldButton, Me.ItalicButton, Me.UnderlineButton, Me.ForeColorButton, Me.BackColorButton, Me.toolStripSeparatorFont, Me.NumberedListButton, Me.BulletedListButton, Me.OutdentButton, Me.IndentButton, Me.toolStripSeparatorFormat, Me.AlignLeftButton, Me.CenterButton, Me.AlignRightButton, Me.JustifyButton, Me.toolStripSeparatorAlign, Me.HorizontalLineButton, Me.HyperlinkButton, Me.PictureButton, Me.ToolStripSeparator1, Me.CutButton, Me.CopyButton, Me.PasteButton})
        Me.toolStripToolBar.Location = New System.Drawing.Point(15, 75)
        Me.toolStripToolBar.Name = "toolStripToolBar"
        Me.toolStripToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStripToolBar.Size = New System.Drawing.Size(1273, 33)
        Me.toolStripToolBar.TabIndex = 3
        Me.toolStripToolBar.Text = "Tool Bar"
        '
        'FontNameBox
        '
        Me.FontNameBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontNameBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FontNameBox.MaxDropDownItems = 30
        Me.FontNameBox.Name = "FontNameBox"
        Me.FontNameBox.Size = New System.Drawing.Size(270, 33)
        '
        'FontSizeBox
        '
        Me.FontSizeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontSizeBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FontSizeBox.Name = "FontSizeBox"
        Me.FontSizeBox.Size = New System.Drawing.Size(84, 33)
        '
        'BoldButton
        '
        Me.BoldButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BoldButton.Image = CType(resources.GetObject("c2224.Image"), System.Drawing.Image)
        Me.BoldButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BoldButton.Name = "BoldButton"
        Me.BoldButton.Size = New System.Drawing.Size(28, 30)
        Me.BoldButton.Text = "Bold"
        '
        'ItalicButton
        '
        Me.ItalicButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicButton.Image = CType(resources.GetObject("c2492.Image"), System.Drawing.Image)
        Me.ItalicButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicButton.Name = "ItalicButton"
        Me.ItalicButton.Size = New System.Drawing.Size(28, 30)
        Me.ItalicButton.Text = "Italic"
        '
        'UnderlineButton
        '
        Me.UnderlineButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UnderlineButton.Image = CType(resources.GetObject("c0041.Image"), System.Drawing.Image)
        Me.UnderlineButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UnderlineButton.Name = "UnderlineButton"
        Me.UnderlineButton.Size = New System.Drawing.Size(28, 30)
        Me.UnderlineButton.Text = "Underline"
        '
        'ForeColorButton
        '
        Me.ForeColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ForeColorButton.Image = CType(resources.GetObject("c2084.Image"), System.Drawing.Image)
        Me.ForeColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ForeColorButton.Name = "ForeColorButton"
        Me.ForeColorButton.Size = New System.Drawing.Size(28, 30)
        Me.ForeColorButton.Text = "Font Color"
        '
        'BackColorButton
        '
        Me.BackColorButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BackColorButton.Image = CType(resources.GetObject("c1541.Image"), System.Drawing.Image)
        Me.BackColorButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BackColorButton.Name = "BackColorButton"
        Me.BackColorButton.Size = New System.Drawing.Size(28, 30)
        Me.BackColorButton.Text = "ToolStripButton4"
        Me.BackColorButton.ToolTipText = "BackColor"
        '
        'toolStripSeparatorFont
        '
        Me.toolStripSeparatorFont.Name = "toolStripSeparatorFont"
        Me.toolStripSeparatorFont.Size = New System.Drawing.Size(6, 33)
        '
        'NumberedListButton
        '
        Me.NumberedListButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NumberedListButton.Image = CType(resources.GetObject("c2680.Image"), System.Drawing.Image)
        Me.NumberedListButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NumberedListButton.Name = "NumberedListButton"
        Me.NumberedListButton.Size = New System.Drawing.Size(28, 30)
        Me.NumberedListButton.Text = "Numbered List"
        '
        'BulletedListButton
        '
        Me.BulletedListButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BulletedListButton.Image = CType(resources.GetObject("c3016.Image"), System.Drawing.Image)
        Me.BulletedListButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BulletedListButton.Name = "BulletedListButton"
        Me.BulletedListButton.Size = New System.Drawing.Size(28, 30)
        Me.BulletedListButton.Text = "Bulleted List"
        '
        'OutdentButton
        '
        Me.OutdentButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OutdentButton.Image = CType(resources.GetObject("c3945.Image"), System.Drawing.Image)
        Me.OutdentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OutdentButton.Name = "OutdentButton"
        Me.OutdentButton.Size = New System.Drawing.Size(28, 30)
        Me.OutdentButton.Text = "Decrease Indentation"
        '
        'IndentButton
        '
        Me.IndentButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.IndentButton.Image = CType(resources.GetObject("c2099.Image"), System.Drawing.Image)
        Me.IndentButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IndentButton.Name = "IndentButton"
        Me.IndentButton.Size = New System.Drawing.Size(28, 30)
        Me.IndentButton.Text = "Increase Indentation"
        '
        'toolStripSeparatorFormat
        '
        Me.toolStripSeparatorFormat.Name = "toolStripSeparatorFormat"
        Me.toolStripSeparatorFormat.Size = New System.Drawing.Size(6, 33)
        '
        'AlignLeftButton
        '
        Me.AlignLeftButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignLeftButton.Image = CType(resources.GetObject("c1524.Image"), System.Drawing.Image)
        Me.AlignLeftButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignLeftButton.Name = "AlignLeftButton"
        Me.AlignLeftButton.Size = New System.Drawing.Size(28, 30)
        Me.AlignLeftButton.Text = "Align Left"
        '
        'CenterButton
        '
        Me.CenterButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CenterButton.Image = CType(resources.GetObject("c1897.Image"), System.Drawing.Image)
        Me.CenterButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CenterButton.Name = "CenterButton"
        Me.CenterButton.Size = New System.Drawing.Size(28, 30)
        Me.CenterButton.Text = "Center"
        '
        'AlignRightButton
        '
        Me.AlignRightButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignRightButton.Image = CType(resources.GetObject("c1204.Image"), System.Drawing.Image)
        Me.AlignRightButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignRightButton.Name = "AlignRightButton"
        Me.AlignRightButton.Size = New System.Drawing.Size(28, 30)
        Me.AlignRightButton.Text = "Align Right"
        '
        'JustifyButton
        '
        Me.JustifyButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.JustifyButton.Image = CType(resources.GetObject("c3262.Image"), System.Drawing.Image)
        Me.JustifyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.JustifyButton.Name = "JustifyButton"
        Me.JustifyButton.Size = New System.Drawing.Size(28, 30)
        Me.JustifyButton.Text = "Justify"
        '
        'toolStripSeparatorAlign
        '
        Me.toolStripSeparatorAlign.Name = "toolStripSeparatorAlign"
        Me.toolStripSeparatorAlign.Size = New System.Drawing.Size(6, 33)
        '
        'HorizontalLineButton
        '
        Me.HorizontalLineButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HorizontalLineButton.Image = CType(resources.GetObject("c3980.Image"), System.Drawing.Image)
        Me.HorizontalLineButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HorizontalLineButton.Name = "HorizontalLineButton"
        Me.HorizontalLineButton.Size = New System.Drawing.Size(28, 30)
        Me.HorizontalLineButton.Text = "Insert Horizontal Line"
        '
        'HyperlinkButton
        '
        Me.HyperlinkButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HyperlinkButton.Image = CType(resources.GetObject("c3789.Image"), System.Drawing.Image)
        Me.HyperlinkButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HyperlinkButton.Name = "HyperlinkButton"
        Me.HyperlinkButton.Size = New System.Drawing.Size(28, 30)
        Me.HyperlinkButton.Text = "Create a Hyperlink"
        Me.HyperlinkButton.Visible = False
        '
        'PictureButton
        '
        Me.PictureButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PictureButton.Image = CType(resources.GetObject("c2884.Image"), System.Drawing.Image)
        Me.PictureButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PictureButton.Name = "PictureButton"
        Me.PictureButton.Size = New System.Drawing.Size(28, 30)
        Me.PictureButton.Text = "Insert Picture"
        Me.PictureButton.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 33)
        '
        'CutButton
        '
        Me.CutButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutButton.Image = CType(resources.GetObject("c2754.Image"), System.Drawing.Image)
        Me.CutButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutButton.Name = "CutButton"
        Me.CutButton.Size = New System.Drawing.Size(28, 30)
        Me.CutButton.Text = "Cut"
        Me.CutButton.ToolTipText = "Cut"
        '
        'CopyButton
        '
        Me.CopyButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyButton.Image = CType(resources.GetObject("c2229.Image"), System.Drawing.Image)
        Me.CopyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(28, 30)
        Me.CopyButton.Text = "Copy"
        Me.CopyButton.ToolTipText = "Copy"
        '
        'PasteButton
        '
        Me.PasteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteButton.Image = CType(resources.GetObject("c0255.Image"), System.Drawing.Image)
        Me.PasteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Size = New System.Drawing.Size(28, 30)
        Me.PasteButton.Text = "Paste"
        Me.PasteButton.ToolTipText = "Paste"
        '
        'EditorBrowser
        '
        Me.EditorBrowser.AllowWebBrowserDrop = False
        Me.EditorBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditorBrowser.IsWebBrowserContextMenuEnabled = False
        Me.EditorBrowser.Location = New System.Drawing.Point(15, 108)
        Me.EditorBrowser.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EditorBrowser.MinimumSize = New System.Drawing.Size(22, 25)
        Me.EditorBrowser.Name = "EditorBrowser"
        Me.EditorBrowser.Size = New System.Drawing.Size(1273, 565)
        Me.EditorBrowser.TabIndex = 4
        '
        'HtmlEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(1303, 748)
        Me.ControlBox = False
        Me.Controls.Add(Me.EditorBrowser)
        Me.Controls.Add(Me.toolStripToolBar)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "HtmlEditorForm"
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Editor"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterPanel.PerformLayout()
        Me.panCategory.ResumeLayout(False)
        Me.toolStripToolBar.ResumeLayout(False)
        Me.toolStripToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderPanel As Panel
    Public WithEvents SubjectBox As TextBox
    Public WithEvents SubjectLabel As Label
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents panCategory As Panel
    Public WithEvents CategoryComboBox As ComboBox
    Public WithEvents CategoryLabel As Label
    Private WithEvents SaveButton As Button
    Private WithEvents CancelEditButton As Button
    Private WithEvents toolStripToolBar As ToolStrip
    Private WithEvents FontNameBox As ToolStripComboBox
    Friend WithEvents FontSizeBox As ToolStripComboBox
    Private WithEvents BoldButton As ToolStripButton
    Private WithEvents ItalicButton As ToolStripButton
    Private WithEvents UnderlineButton As ToolStripButton
    Private WithEvents ForeColorButton As ToolStripButton
    Private WithEvents toolStripSeparatorFont As ToolStripSeparator
    Private WithEvents NumberedListButton As ToolStripButton
    Private WithEvents BulletedListButton As ToolStripButton
    Private WithEvents OutdentButton As ToolStripButton
    Private WithEvents IndentButton As ToolStripButton
    Private WithEvents toolStripSeparatorFormat As ToolStripSeparator
    Private WithEvents AlignLeftButton As ToolStripButton
    Private WithEvents CenterButton As ToolStripButton
    Private WithEvents AlignRightButton As ToolStripButton
    Private WithEvents JustifyButton As ToolStripButton
    Private WithEvents toolStripSeparatorAlign As ToolStripSeparator
    Private WithEvents HorizontalLineButton As ToolStripButton
    Private WithEvents HyperlinkButton As ToolStripButton
    Private WithEvents PictureButton As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CutButton As ToolStripButton
    Friend WithEvents CopyButton As ToolStripButton
    Friend WithEvents PasteButton As ToolStripButton
    Friend WithEvents EditorBrowser As HtmlBrowser
    Friend WithEvents BackColorButton As ToolStripButton
    Friend WithEvents ToolTips As ToolTip
    Friend WithEvents ArchivedCheckBox As CheckBox
    Friend WithEvents SelectorBox As SensitivityPicker
End Class
