<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindDialog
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
        Me.ResultsList = New System.Windows.Forms.ListView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FindButton = New System.Windows.Forms.Button()
        Me.GotoButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.FindLabel = New System.Windows.Forms.Label()
        Me.CaseSensitiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.SearchInList = New System.Windows.Forms.CheckedListBox()
        Me.SearchInLabel = New System.Windows.Forms.Label()
        Me.BulkSelectLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.AllLink = New System.Windows.Forms.LinkLabel()
        Me.NoneLink = New System.Windows.Forms.LinkLabel()
        Me.DefaultLink = New System.Windows.Forms.LinkLabel()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResultsList
        '
        Me.ResultsList.FullRowSelect = True
        Me.ResultsList.HideSelection = False
        Me.ResultsList.Location = New System.Drawing.Point(14, 369)
        Me.ResultsList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ResultsList.Name = "ResultsList"
        Me.ResultsList.Size = New System.Drawing.Size(861, 279)
        Me.ResultsList.TabIndex = 4
        Me.ResultsList.UseCompatibleStateImageBehavior = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FindButton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GotoButton, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ExitButton, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(775, 36)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 31.08108!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.02703!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.21622!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(92, 222)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'FindButton
        '
        Me.FindButton.BackgroundImage = My.Resources.Resources.find1_54
        Me.FindButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.FindButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.FindButton.FlatAppearance.BorderSize = 0
        Me.FindButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FindButton.Location = New System.Drawing.Point(3, 4)
        Me.FindButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FindButton.Name = "FindButton"
        Me.FindButton.Size = New System.Drawing.Size(86, 47)
        Me.FindButton.TabIndex = 1
        Me.Tooltips.SetToolTip(Me.FindButton, "Find")
        Me.FindButton.UseVisualStyleBackColor = True
        '
        'GotoButton
        '
        Me.GotoButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GotoButton.Enabled = False
        Me.GotoButton.FlatAppearance.BorderSize = 0
        Me.GotoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GotoButton.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GotoButton.Location = New System.Drawing.Point(0, 69)
        Me.GotoButton.Margin = New System.Windows.Forms.Padding(0)
        Me.GotoButton.Name = "GotoButton"
        Me.GotoButton.Size = New System.Drawing.Size(92, 60)
        Me.GotoButton.TabIndex = 2
        Me.GotoButton.Text = "👁"
        Me.GotoButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Tooltips.SetToolTip(Me.GotoButton, "Goto")
        Me.GotoButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Transparent
        Me.ExitButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ExitButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ExitButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExitButton.FlatAppearance.BorderSize = 0
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExitButton.Font = New System.Drawing.Font("Arial Narrow", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Location = New System.Drawing.Point(3, 169)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(86, 49)
        Me.ExitButton.TabIndex = 3
        Me.ExitButton.Text = "🞨"
        Me.Tooltips.SetToolTip(Me.ExitButton, "Exit")
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchTextBox.Location = New System.Drawing.Point(28, 47)
        Me.SearchTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(689, 28)
        Me.SearchTextBox.TabIndex = 0
        '
        'FindLabel
        '
        Me.FindLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FindLabel.AutoSize = True
        Me.FindLabel.Location = New System.Drawing.Point(24, 23)
        Me.FindLabel.Name = "FindLabel"
        Me.FindLabel.Size = New System.Drawing.Size(82, 20)
        Me.FindLabel.TabIndex = 0
        Me.FindLabel.Text = "Find what:"
        Me.FindLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CaseSensitiveCheckBox
        '
        Me.CaseSensitiveCheckBox.AutoSize = True
        Me.CaseSensitiveCheckBox.Location = New System.Drawing.Point(410, 105)
        Me.CaseSensitiveCheckBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CaseSensitiveCheckBox.Name = "CaseSensitiveCheckBox"
        Me.CaseSensitiveCheckBox.Size = New System.Drawing.Size(140, 24)
        Me.CaseSensitiveCheckBox.TabIndex = 6
        Me.CaseSensitiveCheckBox.Text = "Case Sensitive"
        Me.CaseSensitiveCheckBox.UseVisualStyleBackColor = True
        '
        'SearchInList
        '
        Me.SearchInList.BackColor = System.Drawing.Color.SkyBlue
        Me.SearchInList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchInList.FormattingEnabled = True
        Me.SearchInList.Items.AddRange(New Object() {"Calendar", "Contacts", "Tasks", "Memos", "Diary", "Confidential", "Budget"})
        Me.SearchInList.Location = New System.Drawing.Point(56, 124)
        Me.SearchInList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SearchInList.Name = "SearchInList"
        Me.SearchInList.Size = New System.Drawing.Size(241, 231)
        Me.SearchInList.TabIndex = 1
        '
        'SearchInLabel
        '
        Me.SearchInLabel.AutoSize = True
        Me.SearchInLabel.Location = New System.Drawing.Point(24, 91)
        Me.SearchInLabel.Name = "SearchInLabel"
        Me.SearchInLabel.Size = New System.Drawing.Size(80, 20)
        Me.SearchInLabel.TabIndex = 8
        Me.SearchInLabel.Text = "Search in:"
        Me.SearchInLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BulkSelectLabel
        '
        Me.BulkSelectLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BulkSelectLabel.AutoSize = True
        Me.BulkSelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BulkSelectLabel.Location = New System.Drawing.Point(314, 192)
        Me.BulkSelectLabel.Name = "BulkSelectLabel"
        Me.BulkSelectLabel.Size = New System.Drawing.Size(84, 18)
        Me.BulkSelectLabel.TabIndex = 18
        Me.BulkSelectLabel.Text = "Bulk select:"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(39, 570)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 20)
        Me.StatusLabel.TabIndex = 19
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(505, 208)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(134, 46)
        Me.ResetButton.TabIndex = 7
        Me.ResetButton.Text = "&Reset"
        Me.ResetButton.UseVisualStyleBackColor = True
        Me.ResetButton.Visible = False
        '
        'AllLink
        '
        Me.AllLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.AllLink.AutoSize = True
        Me.AllLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.AllLink.Location = New System.Drawing.Point(337, 217)
        Me.AllLink.Name = "AllLink"
        Me.AllLink.Size = New System.Drawing.Size(23, 17)
        Me.AllLink.TabIndex = 3
        Me.AllLink.TabStop = True
        Me.AllLink.Text = "All"
        '
        'NoneLink
        '
        Me.NoneLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.NoneLink.AutoSize = True
        Me.NoneLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.NoneLink.Location = New System.Drawing.Point(337, 242)
        Me.NoneLink.Name = "NoneLink"
        Me.NoneLink.Size = New System.Drawing.Size(42, 17)
        Me.NoneLink.TabIndex = 4
        Me.NoneLink.TabStop = True
        Me.NoneLink.Text = "None"
        '
        'DefaultLink
        '
        Me.DefaultLink.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DefaultLink.AutoSize = True
        Me.DefaultLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.DefaultLink.Location = New System.Drawing.Point(337, 267)
        Me.DefaultLink.Name = "DefaultLink"
        Me.DefaultLink.Size = New System.Drawing.Size(53, 17)
        Me.DefaultLink.TabIndex = 5
        Me.DefaultLink.TabStop = True
        Me.DefaultLink.Text = "Default"
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.Transparent
        Me.ClearButton.BackgroundImage = My.Resources.Resources.cancel16
        Me.ClearButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClearButton.FlatAppearance.BorderSize = 0
        Me.ClearButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearButton.Location = New System.Drawing.Point(723, 50)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(27, 25)
        Me.ClearButton.TabIndex = 20
        Me.Tooltips.SetToolTip(Me.ClearButton, "Reset")
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'FindDialog
        '
        Me.AcceptButton = Me.FindButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.CancelButton = Me.ExitButton
        Me.ClientSize = New System.Drawing.Size(893, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.DefaultLink)
        Me.Controls.Add(Me.NoneLink)
        Me.Controls.Add(Me.AllLink)
        Me.Controls.Add(Me.ResultsList)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.BulkSelectLabel)
        Me.Controls.Add(Me.SearchInLabel)
        Me.Controls.Add(Me.SearchInList)
        Me.Controls.Add(Me.CaseSensitiveCheckBox)
        Me.Controls.Add(Me.FindLabel)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindDialog"
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ResultsList As System.Windows.Forms.ListView
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FindButton As Button
    Friend WithEvents GotoButton As Button
    Friend WithEvents ExitButton As Button
    Friend WithEvents SearchTextBox As TextBox
    Friend WithEvents FindLabel As Label
    Friend WithEvents CaseSensitiveCheckBox As CheckBox
    Friend WithEvents SearchInList As CheckedListBox
    Friend WithEvents SearchInLabel As Label
    Friend WithEvents BulkSelectLabel As Label
    Friend WithEvents StatusLabel As Label
    Friend WithEvents ResetButton As Button
    Friend WithEvents AllLink As LinkLabel
    Friend WithEvents NoneLink As LinkLabel
    Friend WithEvents DefaultLink As LinkLabel
    Friend WithEvents Tooltips As ToolTip
    Friend WithEvents ClearButton As Button

End Class
