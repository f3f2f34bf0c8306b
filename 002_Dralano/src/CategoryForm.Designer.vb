<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryForm))
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdColor = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RenameButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MoveDownButton = New System.Windows.Forms.Button()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.PanelFoot = New System.Windows.Forms.TableLayoutPanel()
        Me.imglistCat = New System.Windows.Forms.ImageList(Me.components)
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CategoryListView = New System.Windows.Forms.ListView()
        Me.kName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.kKey = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelFoot.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdColor
        '
        Me.cmdColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdColor.Image = CType(resources.GetObject("cmdColor.Image"), System.Drawing.Image)
        Me.cmdColor.Location = New System.Drawing.Point(398, 4)
        Me.cmdColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdColor.Name = "cmdColor"
        Me.cmdColor.Size = New System.Drawing.Size(26, 346)
        Me.cmdColor.TabIndex = 32
        Me.Tooltips.SetToolTip(Me.cmdColor, "Set Calendar Color")
        Me.cmdColor.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = My.Resources.Resources.add24
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AddButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Location = New System.Drawing.Point(388, 5)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 11
        Me.Tooltips.SetToolTip(Me.AddButton, "Add")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'RenameButton
        '
        Me.RenameButton.BackColor = System.Drawing.Color.Transparent
        Me.RenameButton.BackgroundImage = My.Resources.Resources.edit20
        Me.RenameButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RenameButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RenameButton.FlatAppearance.BorderSize = 0
        Me.RenameButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RenameButton.Location = New System.Drawing.Point(196, 5)
        Me.RenameButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RenameButton.Name = "RenameButton"
        Me.RenameButton.Size = New System.Drawing.Size(37, 35)
        Me.RenameButton.TabIndex = 10
        Me.Tooltips.SetToolTip(Me.RenameButton, "Rename")
        Me.RenameButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = My.Resources.Resources.garbage16
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Location = New System.Drawing.Point(4, 5)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(35, 35)
        Me.DeleteButton.TabIndex = 9
        Me.Tooltips.SetToolTip(Me.DeleteButton, "Delete")
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImage = My.Resources.Resources.ok20green
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Location = New System.Drawing.Point(388, 5)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(35, 35)
        Me.SaveButton.TabIndex = 1
        Me.Tooltips.SetToolTip(Me.SaveButton, "Save")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImage = My.Resources.Resources.cancel16
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Location = New System.Drawing.Point(4, 5)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(35, 35)
        Me.CancelButton.TabIndex = 2
        Me.Tooltips.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.09346!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.74766!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.39252!))
        Me.TableLayoutPanel1.Controls.Add(Me.AddButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RenameButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DeleteButton, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 354)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(427, 45)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'MoveDownButton
        '
        Me.MoveDownButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MoveDownButton.FlatAppearance.BorderSize = 0
        Me.MoveDownButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MoveDownButton.Font = New System.Drawing.Font("Wingdings 3", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MoveDownButton.Location = New System.Drawing.Point(216, 5)
        Me.MoveDownButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MoveDownButton.Name = "MoveDownButton"
        Me.MoveDownButton.Size = New System.Drawing.Size(22, 35)
        Me.MoveDownButton.TabIndex = 4
        Me.MoveDownButton.Text = "q"
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MoveUpButton.FlatAppearance.BorderSize = 0
        Me.MoveUpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MoveUpButton.Font = New System.Drawing.Font("Wingdings 3", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MoveUpButton.Location = New System.Drawing.Point(188, 5)
        Me.MoveUpButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MoveUpButton.Name = "MoveUpButton"
        Me.MoveUpButton.Size = New System.Drawing.Size(22, 35)
        Me.MoveUpButton.TabIndex = 3
        Me.MoveUpButton.Text = "p"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'PanelFoot
        '
        Me.PanelFoot.ColumnCount = 4
        Me.PanelFoot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanelFoot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.PanelFoot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.PanelFoot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanelFoot.Controls.Add(Me.CancelButton, 0, 0)
        Me.PanelFoot.Controls.Add(Me.SaveButton, 3, 0)
        Me.PanelFoot.Controls.Add(Me.MoveUpButton, 1, 0)
        Me.PanelFoot.Controls.Add(Me.MoveDownButton, 2, 0)
        Me.PanelFoot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelFoot.Location = New System.Drawing.Point(0, 399)
        Me.PanelFoot.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelFoot.Name = "PanelFoot"
        Me.PanelFoot.RowCount = 1
        Me.PanelFoot.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelFoot.Size = New System.Drawing.Size(427, 45)
        Me.PanelFoot.TabIndex = 7
        '
        'imglistCat
        '
        Me.imglistCat.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imglistCat.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglistCat.TransparentColor = System.Drawing.Color.Transparent
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.CategoryListView, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdColor, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(427, 354)
        Me.TableLayoutPanel2.TabIndex = 32
        '
        'CategoryListView
        '
        Me.CategoryListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.kName, Me.kKey})
        Me.CategoryListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryListView.FullRowSelect = True
        Me.CategoryListView.GridLines = True
        Me.CategoryListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.CategoryListView.HideSelection = False
        Me.CategoryListView.Location = New System.Drawing.Point(3, 4)
        Me.CategoryListView.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoryListView.Name = "CategoryListView"
        Me.CategoryListView.Size = New System.Drawing.Size(389, 346)
        Me.CategoryListView.TabIndex = 31
        Me.CategoryListView.UseCompatibleStateImageBehavior = False
        Me.CategoryListView.View = System.Windows.Forms.View.Details
        '
        'kName
        '
        Me.kName.Text = ""
        Me.kName.Width = 300
        '
        'kKey
        '
        Me.kKey.Text = ""
        Me.kKey.Width = 0
        '
        'CategoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 444)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.PanelFoot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CategoryForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Categories"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PanelFoot.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Tooltips As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RenameButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents MoveDownButton As System.Windows.Forms.Button
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PanelFoot As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents imglistCat As System.Windows.Forms.ImageList
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CategoryListView As System.Windows.Forms.ListView
    Friend WithEvents kName As System.Windows.Forms.ColumnHeader
    Friend WithEvents kKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdColor As System.Windows.Forms.Button
End Class
