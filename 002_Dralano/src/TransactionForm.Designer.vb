<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TransactionForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TypePanel = New System.Windows.Forms.Panel()
        Me.DebitButton = New System.Windows.Forms.RadioButton()
        Me.CreditButton = New System.Windows.Forms.RadioButton()
        Me.PaymentCombo = New System.Windows.Forms.ComboBox()
        Me.PaymentBrowseButton = New System.Windows.Forms.Button()
        Me.CategoryBrowseButton = New System.Windows.Forms.Button()
        Me.CategoryCombo = New System.Windows.Forms.ComboBox()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.PartnerLabel = New System.Windows.Forms.Label()
        Me.PaymentLabel = New System.Windows.Forms.Label()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.AccountCombo = New System.Windows.Forms.ComboBox()
        Me.AccountLabel = New System.Windows.Forms.Label()
        Me.CurrencyCombo = New System.Windows.Forms.ComboBox()
        Me.AutoStopTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.FieldsPanel = New System.Windows.Forms.Panel()
        Me.PartnerSearchButton = New System.Windows.Forms.Button()
        Me.PartnerTextBox = New System.Windows.Forms.TextBox()
        Me.TagSelector = New Dralano.SensitivityPicker()
        Me.TypePanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.FieldsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TypePanel
        '
        Me.TypePanel.BackColor = System.Drawing.Color.SkyBlue
        Me.TypePanel.Controls.Add(Me.DebitButton)
        Me.TypePanel.Controls.Add(Me.CreditButton)
        Me.TypePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TypePanel.Location = New System.Drawing.Point(10, 10)
        Me.TypePanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TypePanel.Name = "TypePanel"
        Me.TypePanel.Size = New System.Drawing.Size(892, 115)
        Me.TypePanel.TabIndex = 0
        '
        'DebitButton
        '
        Me.DebitButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.DebitButton.BackColor = System.Drawing.Color.Transparent
        Me.DebitButton.BackgroundImage = My.Resources.Resources.smile_sad_red_128
        Me.DebitButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.DebitButton.FlatAppearance.BorderSize = 0
        Me.DebitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DebitButton.Font = New System.Drawing.Font("Arial Black", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DebitButton.ForeColor = System.Drawing.Color.Red
        Me.DebitButton.Location = New System.Drawing.Point(501, 13)
        Me.DebitButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DebitButton.Name = "DebitButton"
        Me.DebitButton.Size = New System.Drawing.Size(119, 91)
        Me.DebitButton.TabIndex = 1
        Me.DebitButton.TabStop = True
        Me.DebitButton.Tag = "1"
        Me.DebitButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonTips.SetToolTip(Me.DebitButton, "DEBIT")
        Me.DebitButton.UseVisualStyleBackColor = False
        '
        'CreditButton
        '
        Me.CreditButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.CreditButton.BackColor = System.Drawing.Color.Transparent
        Me.CreditButton.BackgroundImage = My.Resources.Resources.smile_happy_green_128
        Me.CreditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CreditButton.FlatAppearance.BorderSize = 0
        Me.CreditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CreditButton.Font = New System.Drawing.Font("Arial Black", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreditButton.ForeColor = System.Drawing.Color.Green
        Me.CreditButton.Location = New System.Drawing.Point(317, 13)
        Me.CreditButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CreditButton.Name = "CreditButton"
        Me.CreditButton.Size = New System.Drawing.Size(119, 91)
        Me.CreditButton.TabIndex = 0
        Me.CreditButton.TabStop = True
        Me.CreditButton.Tag = "0"
        Me.CreditButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonTips.SetToolTip(Me.CreditButton, "CREDIT")
        Me.CreditButton.UseVisualStyleBackColor = False
        '
        'PaymentCombo
        '
        Me.PaymentCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentCombo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentCombo.FormattingEnabled = True
        Me.PaymentCombo.Items.AddRange(New Object() {"<N.S.>", "Cash", "Bank Transfer", "CC Visa", "CC Mastercard", "CC Amex", "CC Other", "Check", "Prepaid", "Bankomat"})
        Me.PaymentCombo.Location = New System.Drawing.Point(261, 181)
        Me.PaymentCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PaymentCombo.Name = "PaymentCombo"
        Me.PaymentCombo.Size = New System.Drawing.Size(327, 30)
        Me.PaymentCombo.TabIndex = 4
        '
        'PaymentBrowseButton
        '
        Me.PaymentBrowseButton.FlatAppearance.BorderSize = 0
        Me.PaymentBrowseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PaymentBrowseButton.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentBrowseButton.Location = New System.Drawing.Point(598, 181)
        Me.PaymentBrowseButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PaymentBrowseButton.Name = "PaymentBrowseButton"
        Me.PaymentBrowseButton.Size = New System.Drawing.Size(32, 32)
        Me.PaymentBrowseButton.TabIndex = 26
        Me.PaymentBrowseButton.Text = "..."
        Me.PaymentBrowseButton.UseVisualStyleBackColor = True
        '
        'CategoryBrowseButton
        '
        Me.CategoryBrowseButton.FlatAppearance.BorderSize = 0
        Me.CategoryBrowseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CategoryBrowseButton.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryBrowseButton.Location = New System.Drawing.Point(598, 140)
        Me.CategoryBrowseButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CategoryBrowseButton.Name = "CategoryBrowseButton"
        Me.CategoryBrowseButton.Size = New System.Drawing.Size(32, 32)
        Me.CategoryBrowseButton.TabIndex = 25
        Me.CategoryBrowseButton.Text = "..."
        Me.CategoryBrowseButton.UseVisualStyleBackColor = True
        Me.CategoryBrowseButton.Visible = False
        '
        'CategoryCombo
        '
        Me.CategoryCombo.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryCombo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryCombo.FormattingEnabled = True
        Me.CategoryCombo.Items.AddRange(New Object() {"< Unfiled >"})
        Me.CategoryCombo.Location = New System.Drawing.Point(261, 141)
        Me.CategoryCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CategoryCombo.Name = "CategoryCombo"
        Me.CategoryCombo.Size = New System.Drawing.Size(327, 30)
        Me.CategoryCombo.TabIndex = 3
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesTextBox.Location = New System.Drawing.Point(261, 266)
        Me.NotesTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.Size = New System.Drawing.Size(596, 113)
        Me.NotesTextBox.TabIndex = 6
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionTextBox.Location = New System.Drawing.Point(261, 101)
        Me.DescriptionTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(596, 29)
        Me.DescriptionTextBox.TabIndex = 2
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountTextBox.Location = New System.Drawing.Point(261, 61)
        Me.AmountTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(173, 29)
        Me.AmountTextBox.TabIndex = 1
        Me.AmountTextBox.Text = "0.00"
        Me.AmountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DatePicker
        '
        Me.DatePicker.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DatePicker.Location = New System.Drawing.Point(261, 390)
        Me.DatePicker.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DatePicker.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(138, 29)
        Me.DatePicker.TabIndex = 7
        '
        'DateLabel
        '
        Me.DateLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.ForeColor = System.Drawing.Color.Blue
        Me.DateLabel.Location = New System.Drawing.Point(37, 397)
        Me.DateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(214, 22)
        Me.DateLabel.TabIndex = 10
        Me.DateLabel.Text = "Date:"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NotesLabel
        '
        Me.NotesLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesLabel.ForeColor = System.Drawing.Color.Blue
        Me.NotesLabel.Location = New System.Drawing.Point(37, 266)
        Me.NotesLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(214, 22)
        Me.NotesLabel.TabIndex = 9
        Me.NotesLabel.Text = "Notes:"
        Me.NotesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PartnerLabel
        '
        Me.PartnerLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartnerLabel.ForeColor = System.Drawing.Color.Blue
        Me.PartnerLabel.Location = New System.Drawing.Point(40, 221)
        Me.PartnerLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PartnerLabel.Name = "PartnerLabel"
        Me.PartnerLabel.Size = New System.Drawing.Size(214, 22)
        Me.PartnerLabel.TabIndex = 8
        Me.PartnerLabel.Text = "Biz-partner:"
        Me.PartnerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaymentLabel
        '
        Me.PaymentLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentLabel.ForeColor = System.Drawing.Color.Blue
        Me.PaymentLabel.Location = New System.Drawing.Point(37, 184)
        Me.PaymentLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PaymentLabel.Name = "PaymentLabel"
        Me.PaymentLabel.Size = New System.Drawing.Size(214, 22)
        Me.PaymentLabel.TabIndex = 11
        Me.PaymentLabel.Text = "Payment:"
        Me.PaymentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CategoryLabel
        '
        Me.CategoryLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.ForeColor = System.Drawing.Color.Blue
        Me.CategoryLabel.Location = New System.Drawing.Point(37, 144)
        Me.CategoryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CategoryLabel.Name = "CategoryLabel"
        Me.CategoryLabel.Size = New System.Drawing.Size(214, 22)
        Me.CategoryLabel.TabIndex = 14
        Me.CategoryLabel.Text = "Category:"
        Me.CategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Blue
        Me.DescriptionLabel.Location = New System.Drawing.Point(37, 104)
        Me.DescriptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(214, 22)
        Me.DescriptionLabel.TabIndex = 13
        Me.DescriptionLabel.Text = "Description:"
        Me.DescriptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AmountLabel
        '
        Me.AmountLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.ForeColor = System.Drawing.Color.Blue
        Me.AmountLabel.Location = New System.Drawing.Point(37, 64)
        Me.AmountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AmountLabel.Name = "AmountLabel"
        Me.AmountLabel.Size = New System.Drawing.Size(214, 22)
        Me.AmountLabel.TabIndex = 12
        Me.AmountLabel.Text = "Amount:"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Arial Narrow", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.Color.ForestGreen
        Me.SaveButton.Location = New System.Drawing.Point(845, 0)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(47, 46)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "✓"
        Me.ButtonTips.SetToolTip(Me.SaveButton, "Save")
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
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(48, 46)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = "🞨"
        Me.ButtonTips.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'AccountCombo
        '
        Me.AccountCombo.BackColor = System.Drawing.SystemColors.Window
        Me.AccountCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountCombo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountCombo.FormattingEnabled = True
        Me.AccountCombo.Items.AddRange(New Object() {"< Unfiled >"})
        Me.AccountCombo.Location = New System.Drawing.Point(261, 22)
        Me.AccountCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AccountCombo.Name = "AccountCombo"
        Me.AccountCombo.Size = New System.Drawing.Size(231, 30)
        Me.AccountCombo.TabIndex = 27
        '
        'AccountLabel
        '
        Me.AccountLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountLabel.ForeColor = System.Drawing.Color.Blue
        Me.AccountLabel.Location = New System.Drawing.Point(37, 22)
        Me.AccountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AccountLabel.Name = "AccountLabel"
        Me.AccountLabel.Size = New System.Drawing.Size(214, 22)
        Me.AccountLabel.TabIndex = 28
        Me.AccountLabel.Text = "Account:"
        Me.AccountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CurrencyCombo
        '
        Me.CurrencyCombo.BackColor = System.Drawing.SystemColors.Window
        Me.CurrencyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CurrencyCombo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrencyCombo.FormattingEnabled = True
        Me.CurrencyCombo.Items.AddRange(New Object() {"< Unfiled >"})
        Me.CurrencyCombo.Location = New System.Drawing.Point(449, 60)
        Me.CurrencyCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CurrencyCombo.Name = "CurrencyCombo"
        Me.CurrencyCombo.Size = New System.Drawing.Size(325, 30)
        Me.CurrencyCombo.TabIndex = 29
        '
        'AutoStopTimer
        '
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonPanel.Controls.Add(Me.SaveButton)
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(10, 587)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(892, 46)
        Me.ButtonPanel.TabIndex = 31
        '
        'FieldsPanel
        '
        Me.FieldsPanel.BackColor = System.Drawing.Color.SkyBlue
        Me.FieldsPanel.Controls.Add(Me.TagSelector)
        Me.FieldsPanel.Controls.Add(Me.PartnerSearchButton)
        Me.FieldsPanel.Controls.Add(Me.PartnerTextBox)
        Me.FieldsPanel.Controls.Add(Me.DescriptionTextBox)
        Me.FieldsPanel.Controls.Add(Me.PaymentCombo)
        Me.FieldsPanel.Controls.Add(Me.AmountLabel)
        Me.FieldsPanel.Controls.Add(Me.PaymentBrowseButton)
        Me.FieldsPanel.Controls.Add(Me.NotesLabel)
        Me.FieldsPanel.Controls.Add(Me.DateLabel)
        Me.FieldsPanel.Controls.Add(Me.CategoryBrowseButton)
        Me.FieldsPanel.Controls.Add(Me.DescriptionLabel)
        Me.FieldsPanel.Controls.Add(Me.PartnerLabel)
        Me.FieldsPanel.Controls.Add(Me.CurrencyCombo)
        Me.FieldsPanel.Controls.Add(Me.AccountCombo)
        Me.FieldsPanel.Controls.Add(Me.AmountTextBox)
        Me.FieldsPanel.Controls.Add(Me.CategoryCombo)
        Me.FieldsPanel.Controls.Add(Me.CategoryLabel)
        Me.FieldsPanel.Controls.Add(Me.PaymentLabel)
        Me.FieldsPanel.Controls.Add(Me.NotesTextBox)
        Me.FieldsPanel.Controls.Add(Me.DatePicker)
        Me.FieldsPanel.Controls.Add(Me.AccountLabel)
        Me.FieldsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsPanel.Location = New System.Drawing.Point(10, 125)
        Me.FieldsPanel.Name = "FieldsPanel"
        Me.FieldsPanel.Size = New System.Drawing.Size(892, 462)
        Me.FieldsPanel.TabIndex = 32
        '
        'PartnerSearchButton
        '
        Me.PartnerSearchButton.BackgroundImage = My.Resources.Resources.list_searching24
        Me.PartnerSearchButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PartnerSearchButton.FlatAppearance.BorderSize = 0
        Me.PartnerSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PartnerSearchButton.Location = New System.Drawing.Point(817, 225)
        Me.PartnerSearchButton.Name = "PartnerSearchButton"
        Me.PartnerSearchButton.Size = New System.Drawing.Size(40, 26)
        Me.PartnerSearchButton.TabIndex = 35
        Me.PartnerSearchButton.UseVisualStyleBackColor = True
        '
        'PartnerTextBox
        '
        Me.PartnerTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartnerTextBox.Location = New System.Drawing.Point(262, 223)
        Me.PartnerTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PartnerTextBox.Name = "PartnerTextBox"
        Me.PartnerTextBox.Size = New System.Drawing.Size(548, 29)
        Me.PartnerTextBox.TabIndex = 34
        '
        'TagSelector
        '
        Me.TagSelector.Location = New System.Drawing.Point(532, 397)
        Me.TagSelector.Name = "TagSelector"
        Me.TagSelector.Size = New System.Drawing.Size(326, 32)
        Me.TagSelector.TabIndex = 36
        '
        'TransactionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(912, 643)
        Me.ControlBox = False
        Me.Controls.Add(Me.FieldsPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.TypePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TransactionForm"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transaction"
        Me.TypePanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.FieldsPanel.ResumeLayout(False)
        Me.FieldsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TypePanel As Panel
    Friend WithEvents CreditButton As RadioButton
    Friend WithEvents DebitButton As RadioButton
    Friend WithEvents PaymentCombo As ComboBox
    Friend WithEvents PaymentBrowseButton As Button
    Friend WithEvents CategoryBrowseButton As Button
    Friend WithEvents CategoryCombo As ComboBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents CancelButton As Button
    Friend WithEvents NotesTextBox As TextBox
    Friend WithEvents DescriptionTextBox As TextBox
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
    Friend WithEvents NotesLabel As Label
    Friend WithEvents PartnerLabel As Label
    Friend WithEvents PaymentLabel As Label
    Friend WithEvents CategoryLabel As Label
    Friend WithEvents DescriptionLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ButtonTips As ToolTip
    Friend WithEvents AccountCombo As ComboBox
    Friend WithEvents AccountLabel As Label
    Friend WithEvents CurrencyCombo As ComboBox
    Friend WithEvents AutoStopTimer As Timer
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents FieldsPanel As Panel
    Friend WithEvents PartnerTextBox As TextBox
    Friend WithEvents PartnerSearchButton As Button
    Friend WithEvents TagSelector As SensitivityPicker
End Class
