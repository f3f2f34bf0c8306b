<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceAddForm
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
        Me.ItemComboBox = New System.Windows.Forms.ComboBox()
        Me.PriceTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.DismissButton = New System.Windows.Forms.Button()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.PricePanel = New System.Windows.Forms.Panel()
        Me.InvoiceCheckBox = New System.Windows.Forms.CheckBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectPanel = New System.Windows.Forms.Panel()
        Me.SelectTextBox = New System.Windows.Forms.TextBox()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.ButtonTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.DetailsPanel = New System.Windows.Forms.Panel()
        Me.ButtonPanel.SuspendLayout()
        Me.PricePanel.SuspendLayout()
        Me.SelectPanel.SuspendLayout()
        Me.TopPanel.SuspendLayout()
        Me.DetailsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemComboBox
        '
        Me.ItemComboBox.BackColor = System.Drawing.SystemColors.Info
        Me.ItemComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ItemComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemComboBox.FormattingEnabled = True
        Me.ItemComboBox.Location = New System.Drawing.Point(37, 46)
        Me.ItemComboBox.Name = "ItemComboBox"
        Me.ItemComboBox.Size = New System.Drawing.Size(491, 28)
        Me.ItemComboBox.TabIndex = 0
        '
        'PriceTextBox
        '
        Me.PriceTextBox.BackColor = System.Drawing.Color.White
        Me.PriceTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PriceTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceTextBox.Location = New System.Drawing.Point(8, 8)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.ReadOnly = True
        Me.PriceTextBox.Size = New System.Drawing.Size(121, 23)
        Me.PriceTextBox.TabIndex = 1
        Me.PriceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.Aquamarine
        Me.ButtonPanel.Controls.Add(Me.ConfirmButton)
        Me.ButtonPanel.Controls.Add(Me.DismissButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPanel.ForeColor = System.Drawing.Color.Green
        Me.ButtonPanel.Location = New System.Drawing.Point(20, 378)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(745, 58)
        Me.ButtonPanel.TabIndex = 48
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.Transparent
        Me.ConfirmButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConfirmButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ConfirmButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ConfirmButton.FlatAppearance.BorderSize = 0
        Me.ConfirmButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ConfirmButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.Location = New System.Drawing.Point(679, 0)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Padding = New System.Windows.Forms.Padding(5)
        Me.ConfirmButton.Size = New System.Drawing.Size(66, 58)
        Me.ConfirmButton.TabIndex = 4
        Me.ConfirmButton.Text = "✓"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        Me.ConfirmButton.Visible = False
        '
        'DismissButton
        '
        Me.DismissButton.BackColor = System.Drawing.Color.Transparent
        Me.DismissButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DismissButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.DismissButton.FlatAppearance.BorderSize = 0
        Me.DismissButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.DismissButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DismissButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DismissButton.Font = New System.Drawing.Font("Arial Narrow", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DismissButton.ForeColor = System.Drawing.Color.Black
        Me.DismissButton.Location = New System.Drawing.Point(0, 0)
        Me.DismissButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DismissButton.Name = "DismissButton"
        Me.DismissButton.Padding = New System.Windows.Forms.Padding(5)
        Me.DismissButton.Size = New System.Drawing.Size(62, 58)
        Me.DismissButton.TabIndex = 3
        Me.DismissButton.Text = "🞨"
        Me.DismissButton.UseVisualStyleBackColor = False
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Location = New System.Drawing.Point(37, 15)
        Me.ItemLabel.Name = "ItemLabel"
        Me.ItemLabel.Size = New System.Drawing.Size(41, 20)
        Me.ItemLabel.TabIndex = 49
        Me.ItemLabel.Text = "Item"
        Me.ItemLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PriceLabel
        '
        Me.PriceLabel.Location = New System.Drawing.Point(565, 15)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(157, 27)
        Me.PriceLabel.TabIndex = 50
        Me.PriceLabel.Text = "Price"
        Me.PriceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EditButton
        '
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImage = My.Resources.Resources.editt
        Me.EditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Location = New System.Drawing.Point(552, 42)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(34, 34)
        Me.EditButton.TabIndex = 51
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'PricePanel
        '
        Me.PricePanel.BackColor = System.Drawing.Color.White
        Me.PricePanel.Controls.Add(Me.PriceTextBox)
        Me.PricePanel.Location = New System.Drawing.Point(569, 45)
        Me.PricePanel.Name = "PricePanel"
        Me.PricePanel.Size = New System.Drawing.Size(142, 38)
        Me.PricePanel.TabIndex = 52
        '
        'InvoiceCheckBox
        '
        Me.InvoiceCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InvoiceCheckBox.AutoSize = True
        Me.InvoiceCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.InvoiceCheckBox.Checked = True
        Me.InvoiceCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InvoiceCheckBox.Location = New System.Drawing.Point(562, 103)
        Me.InvoiceCheckBox.Name = "InvoiceCheckBox"
        Me.InvoiceCheckBox.Size = New System.Drawing.Size(85, 24)
        Me.InvoiceCheckBox.TabIndex = 53
        Me.InvoiceCheckBox.Text = "Invoice"
        Me.InvoiceCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.InvoiceCheckBox.UseVisualStyleBackColor = True
        '
        'DatePicker
        '
        Me.DatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(167, 97)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(140, 28)
        Me.DatePicker.TabIndex = 54
        '
        'SelectPanel
        '
        Me.SelectPanel.BackColor = System.Drawing.Color.White
        Me.SelectPanel.Controls.Add(Me.SelectTextBox)
        Me.SelectPanel.Location = New System.Drawing.Point(37, 45)
        Me.SelectPanel.Name = "SelectPanel"
        Me.SelectPanel.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.SelectPanel.Size = New System.Drawing.Size(481, 38)
        Me.SelectPanel.TabIndex = 53
        '
        'SelectTextBox
        '
        Me.SelectTextBox.BackColor = System.Drawing.Color.White
        Me.SelectTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SelectTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectTextBox.Location = New System.Drawing.Point(10, 8)
        Me.SelectTextBox.Name = "SelectTextBox"
        Me.SelectTextBox.Size = New System.Drawing.Size(379, 23)
        Me.SelectTextBox.TabIndex = 56
        '
        'SelectLabel
        '
        Me.SelectLabel.AutoSize = True
        Me.SelectLabel.Location = New System.Drawing.Point(33, 18)
        Me.SelectLabel.Name = "SelectLabel"
        Me.SelectLabel.Size = New System.Drawing.Size(54, 20)
        Me.SelectLabel.TabIndex = 55
        Me.SelectLabel.Text = "Select"
        Me.SelectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteTextBox
        '
        Me.NoteTextBox.BackColor = System.Drawing.Color.White
        Me.NoteTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NoteTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox.Location = New System.Drawing.Point(37, 155)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.Size = New System.Drawing.Size(674, 74)
        Me.NoteTextBox.TabIndex = 56
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Location = New System.Drawing.Point(33, 132)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(43, 20)
        Me.NoteLabel.TabIndex = 57
        Me.NoteLabel.Text = "Note"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.Aquamarine
        Me.TopPanel.Controls.Add(Me.ItemComboBox)
        Me.TopPanel.Controls.Add(Me.EditButton)
        Me.TopPanel.Controls.Add(Me.SelectLabel)
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(20, 20)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(745, 99)
        Me.TopPanel.TabIndex = 58
        '
        'DetailsPanel
        '
        Me.DetailsPanel.BackColor = System.Drawing.Color.Aquamarine
        Me.DetailsPanel.Controls.Add(Me.PricePanel)
        Me.DetailsPanel.Controls.Add(Me.ItemLabel)
        Me.DetailsPanel.Controls.Add(Me.InvoiceCheckBox)
        Me.DetailsPanel.Controls.Add(Me.NoteLabel)
        Me.DetailsPanel.Controls.Add(Me.PriceLabel)
        Me.DetailsPanel.Controls.Add(Me.NoteTextBox)
        Me.DetailsPanel.Controls.Add(Me.DatePicker)
        Me.DetailsPanel.Controls.Add(Me.SelectPanel)
        Me.DetailsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsPanel.Location = New System.Drawing.Point(20, 119)
        Me.DetailsPanel.Name = "DetailsPanel"
        Me.DetailsPanel.Size = New System.Drawing.Size(745, 259)
        Me.DetailsPanel.TabIndex = 59
        Me.DetailsPanel.Visible = False
        '
        'ServiceAddForm
        '
        Me.AcceptButton = Me.ConfirmButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Aquamarine
        Me.CancelButton = Me.DismissButton
        Me.ClientSize = New System.Drawing.Size(785, 456)
        Me.Controls.Add(Me.DetailsPanel)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ServiceAddForm"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmServiceAdd"
        Me.ButtonPanel.ResumeLayout(False)
        Me.PricePanel.ResumeLayout(False)
        Me.PricePanel.PerformLayout()
        Me.SelectPanel.ResumeLayout(False)
        Me.SelectPanel.PerformLayout()
        Me.TopPanel.ResumeLayout(False)
        Me.TopPanel.PerformLayout()
        Me.DetailsPanel.ResumeLayout(False)
        Me.DetailsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ItemComboBox As ComboBox
    Friend WithEvents PriceTextBox As TextBox
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents ConfirmButton As Button
    Friend WithEvents DismissButton As Button
    Friend WithEvents ItemLabel As Label
    Friend WithEvents PriceLabel As Label
    Friend WithEvents EditButton As Button
    Friend WithEvents PricePanel As Panel
    Friend WithEvents InvoiceCheckBox As CheckBox
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents SelectPanel As Panel
    Friend WithEvents SelectTextBox As TextBox
    Friend WithEvents SelectLabel As Label
    Friend WithEvents NoteTextBox As TextBox
    Friend WithEvents NoteLabel As Label
    Friend WithEvents ButtonTips As ToolTip
    Friend WithEvents TopPanel As Panel
    Friend WithEvents DetailsPanel As Panel
End Class
