<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CurrencyPickerForm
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
        Me._buttonPanel2 = New System.Windows.Forms.Panel()
        Me._cancelButton = New System.Windows.Forms.Button()
        Me._okButton = New System.Windows.Forms.Button()
        Me._availableList = New System.Windows.Forms.ListBox()
        Me._selectedList = New System.Windows.Forms.ListBox()
        Me._moveUpButton = New System.Windows.Forms.Button()
        Me._moveDownButton = New System.Windows.Forms.Button()
        Me._addButton = New System.Windows.Forms.Button()
        Me._removeButton = New System.Windows.Forms.Button()
        Me._titleLabel = New System.Windows.Forms.Label()
        Me._buttonPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        '_buttonPanel2
        '
        Me._buttonPanel2.Controls.Add(Me._cancelButton)
        Me._buttonPanel2.Controls.Add(Me._okButton)
        Me._buttonPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._buttonPanel2.Location = New System.Drawing.Point(0, 326)
        Me._buttonPanel2.Name = "_buttonPanel2"
        Me._buttonPanel2.Size = New System.Drawing.Size(773, 41)
        Me._buttonPanel2.TabIndex = 2
        '
        '_cancelButton
        '
        Me._cancelButton.AutoSize = True
        Me._cancelButton.BackColor = System.Drawing.Color.Transparent
        Me._cancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._cancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me._cancelButton.FlatAppearance.BorderSize = 0
        Me._cancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me._cancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cancelButton.Location = New System.Drawing.Point(0, 0)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cancelButton.Size = New System.Drawing.Size(69, 41)
        Me._cancelButton.TabIndex = 0
        Me._cancelButton.Text = "🞨"
        Me._cancelButton.UseVisualStyleBackColor = False
        '
        '_okButton
        '
        Me._okButton.AutoSize = True
        Me._okButton.BackColor = System.Drawing.Color.Transparent
        Me._okButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._okButton.Cursor = System.Windows.Forms.Cursors.Default
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Dock = System.Windows.Forms.DockStyle.Right
        Me._okButton.FlatAppearance.BorderSize = 0
        Me._okButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._okButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me._okButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me._okButton.Location = New System.Drawing.Point(710, 0)
        Me._okButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._okButton.Name = "_okButton"
        Me._okButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._okButton.Size = New System.Drawing.Size(63, 41)
        Me._okButton.TabIndex = 1
        Me._okButton.Text = "✓"
        Me._okButton.UseVisualStyleBackColor = False
        '
        '_availableList
        '
        Me._availableList.FormattingEnabled = True
        Me._availableList.ItemHeight = 20
        Me._availableList.Location = New System.Drawing.Point(12, 53)
        Me._availableList.Name = "_availableList"
        Me._availableList.Size = New System.Drawing.Size(321, 244)
        Me._availableList.TabIndex = 3
        '
        '_selectedList
        '
        Me._selectedList.FormattingEnabled = True
        Me._selectedList.ItemHeight = 20
        Me._selectedList.Location = New System.Drawing.Point(391, 53)
        Me._selectedList.Name = "_selectedList"
        Me._selectedList.Size = New System.Drawing.Size(323, 244)
        Me._selectedList.TabIndex = 4
        '
        '_moveUpButton
        '
        Me._moveUpButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._moveUpButton.FlatAppearance.BorderSize = 0
        Me._moveUpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._moveUpButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._moveUpButton.Location = New System.Drawing.Point(730, 144)
        Me._moveUpButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._moveUpButton.Name = "_moveUpButton"
        Me._moveUpButton.Size = New System.Drawing.Size(22, 35)
        Me._moveUpButton.TabIndex = 5
        Me._moveUpButton.Text = "▲"
        Me._moveUpButton.UseVisualStyleBackColor = True
        '
        '_moveDownButton
        '
        Me._moveDownButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._moveDownButton.FlatAppearance.BorderSize = 0
        Me._moveDownButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._moveDownButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._moveDownButton.Location = New System.Drawing.Point(730, 187)
        Me._moveDownButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._moveDownButton.Name = "_moveDownButton"
        Me._moveDownButton.Size = New System.Drawing.Size(22, 35)
        Me._moveDownButton.TabIndex = 6
        Me._moveDownButton.Text = "▼"
        Me._moveDownButton.UseVisualStyleBackColor = True
        '
        '_addButton
        '
        Me._addButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._addButton.FlatAppearance.BorderSize = 0
        Me._addButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._addButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._addButton.Location = New System.Drawing.Point(348, 144)
        Me._addButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._addButton.Name = "_addButton"
        Me._addButton.Size = New System.Drawing.Size(22, 35)
        Me._addButton.TabIndex = 7
        Me._addButton.Text = "►"
        Me._addButton.UseVisualStyleBackColor = True
        '
        '_removeButton
        '
        Me._removeButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._removeButton.FlatAppearance.BorderSize = 0
        Me._removeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._removeButton.Font = New System.Drawing.Font("Arial", 8.0!)
        Me._removeButton.Location = New System.Drawing.Point(348, 187)
        Me._removeButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me._removeButton.Name = "_removeButton"
        Me._removeButton.Size = New System.Drawing.Size(22, 35)
        Me._removeButton.TabIndex = 8
        Me._removeButton.Text = "◄"
        Me._removeButton.UseVisualStyleBackColor = True
        '
        '_titleLabel
        '
        Me._titleLabel.AutoSize = True
        Me._titleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._titleLabel.Location = New System.Drawing.Point(411, 19)
        Me._titleLabel.Name = "_titleLabel"
        Me._titleLabel.Size = New System.Drawing.Size(149, 20)
        Me._titleLabel.TabIndex = 9
        Me._titleLabel.Text = "Preset currencies"
        '
        'CurrencyPickerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(773, 367)
        Me.Controls.Add(Me._titleLabel)
        Me.Controls.Add(Me._addButton)
        Me.Controls.Add(Me._removeButton)
        Me.Controls.Add(Me._moveUpButton)
        Me.Controls.Add(Me._moveDownButton)
        Me.Controls.Add(Me._selectedList)
        Me.Controls.Add(Me._availableList)
        Me.Controls.Add(Me._buttonPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CurrencyPickerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dralano®"
        Me._buttonPanel2.ResumeLayout(False)
        Me._buttonPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _buttonPanel2 As Panel
    Public WithEvents _cancelButton As Button
    Public WithEvents _okButton As Button
    Friend WithEvents _availableList As ListBox
    Friend WithEvents _selectedList As ListBox
    Friend WithEvents _moveUpButton As Button
    Friend WithEvents _moveDownButton As Button
    Friend WithEvents _addButton As Button
    Friend WithEvents _removeButton As Button
    Friend WithEvents _titleLabel As Label
End Class
