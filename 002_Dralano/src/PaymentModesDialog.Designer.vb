<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentModesDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentModesDialog))
        Me.PanelFoot = New System.Windows.Forms.TableLayoutPanel()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.MoveDownButton = New System.Windows.Forms.Button()
        Me.ModesList = New System.Windows.Forms.ListView()
        Me.TitleColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RenameButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.PanelFoot.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFoot
        '
        Me.PanelFoot.ColumnCount = 2
        Me.PanelFoot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanelFoot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanelFoot.Controls.Add(Me.CancelButton, 0, 0)
        Me.PanelFoot.Controls.Add(Me.SaveButton, 1, 0)
        Me.PanelFoot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelFoot.Location = New System.Drawing.Point(0, 394)
        Me.PanelFoot.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelFoot.Name = "PanelFoot"
        Me.PanelFoot.RowCount = 1
        Me.PanelFoot.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanelFoot.Size = New System.Drawing.Size(426, 45)
        Me.PanelFoot.TabIndex = 6
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImage = CType(resources.GetObject("c3198.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Location = New System.Drawing.Point(4, 5)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(35, 35)
        Me.CancelButton.TabIndex = 1
        Me.Tooltips.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImage = CType(resources.GetObject("c3217.BackgroundImage"), System.Drawing.Image)
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Location = New System.Drawing.Point(387, 5)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(35, 35)
        Me.SaveButton.TabIndex = 0
        Me.Tooltips.SetToolTip(Me.SaveButton, "Save")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'MoveUpButton
        '
        Me.MoveUpButton.FlatAppearance.BorderSize = 0
        Me.MoveUpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MoveUpButton.Font = New System.Drawing.Font("Wingdings 3", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MoveUpButton.Location = New System.Drawing.Point(380, 132)
        Me.MoveUpButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MoveUpButton.Name = "MoveUpButton"
        Me.MoveUpButton.Size = New System.Drawing.Size(30, 35)
        Me.MoveUpButton.TabIndex = 3
        Me.MoveUpButton.Text = "p"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'MoveDownButton
        '
        Me.MoveDownButton.FlatAppearance.BorderSize = 0
        Me.MoveDownButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MoveDownButton.Font = New System.Drawing.Font("Wingdings 3", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MoveDownButton.Location = New System.Drawing.Point(380, 168)
        Me.MoveDownButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MoveDownButton.Name = "MoveDownButton"
        Me.MoveDownButton.Size = New System.Drawing.Size(30, 35)
        Me.MoveDownButton.TabIndex = 4
        Me.MoveDownButton.Text = "q"
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'ModesList
        '
        Me.ModesList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TitleColumn})
        Me.ModesList.FullRowSelect = True
        Me.ModesList.HideSelection = False
        Me.ModesList.Location = New System.Drawing.Point(6, 5)
        Me.ModesList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ModesList.MultiSelect = False
        Me.ModesList.Name = "ModesList"
        Me.ModesList.Size = New System.Drawing.Size(353, 340)
        Me.ModesList.TabIndex = 15
        Me.ModesList.UseCompatibleStateImageBehavior = False
        Me.ModesList.View = System.Windows.Forms.View.List
        '
        'TitleColumn
        '
        Me.TitleColumn.Text = "Title"
        Me.TitleColumn.Width = 200
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = My.Resources.Resources.add24
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Location = New System.Drawing.Point(387, 354)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 0
        Me.Tooltips.SetToolTip(Me.AddButton, "Add")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'RenameButton
        '
        Me.RenameButton.BackColor = System.Drawing.Color.Transparent
        Me.RenameButton.BackgroundImage = My.Resources.Resources.edit20
        Me.RenameButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RenameButton.FlatAppearance.BorderSize = 0
        Me.RenameButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RenameButton.Location = New System.Drawing.Point(195, 354)
        Me.RenameButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RenameButton.Name = "RenameButton"
        Me.RenameButton.Size = New System.Drawing.Size(35, 35)
        Me.RenameButton.TabIndex = 1
        Me.Tooltips.SetToolTip(Me.RenameButton, "Rename")
        Me.RenameButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = My.Resources.Resources.garbage20
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Location = New System.Drawing.Point(6, 355)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(35, 35)
        Me.DeleteButton.TabIndex = 2
        Me.Tooltips.SetToolTip(Me.DeleteButton, "Delete")
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'PaymentModesDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 439)
        Me.ControlBox = False
        Me.Controls.Add(Me.ModesList)
        Me.Controls.Add(Me.MoveDownButton)
        Me.Controls.Add(Me.MoveUpButton)
        Me.Controls.Add(Me.PanelFoot)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.RenameButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "PaymentModesDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Payment Modes"
        Me.PanelFoot.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddButton As Button
    Friend WithEvents RenameButton As Button
    Friend WithEvents DeleteButton As Button
    Friend WithEvents PanelFoot As TableLayoutPanel
    Friend WithEvents CancelButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents MoveUpButton As Button
    Friend WithEvents MoveDownButton As Button
    Friend WithEvents ModesList As ListView
    Friend WithEvents TitleColumn As ColumnHeader
    Friend WithEvents Tooltips As ToolTip
End Class
