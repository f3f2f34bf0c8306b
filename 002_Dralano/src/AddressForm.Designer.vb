<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressForm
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
        Me.FieldsPanel = New System.Windows.Forms.Panel()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CountryBox = New System.Windows.Forms.ComboBox()
        Me.FormattedBox = New System.Windows.Forms.TextBox()
        Me.FormattedLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.StateBox = New System.Windows.Forms.TextBox()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.ZipBox = New System.Windows.Forms.TextBox()
        Me.ZipLabel = New System.Windows.Forms.Label()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.CityBox = New System.Windows.Forms.TextBox()
        Me.StreetBox = New System.Windows.Forms.TextBox()
        Me.StreetLabel = New System.Windows.Forms.Label()
        Me.LoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FieldsPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FieldsPanel
        '
        Me.FieldsPanel.Controls.Add(Me.ButtonPanel)
        Me.FieldsPanel.Controls.Add(Me.CountryBox)
        Me.FieldsPanel.Controls.Add(Me.FormattedBox)
        Me.FieldsPanel.Controls.Add(Me.FormattedLabel)
        Me.FieldsPanel.Controls.Add(Me.StateLabel)
        Me.FieldsPanel.Controls.Add(Me.StateBox)
        Me.FieldsPanel.Controls.Add(Me.CountryLabel)
        Me.FieldsPanel.Controls.Add(Me.ZipBox)
        Me.FieldsPanel.Controls.Add(Me.ZipLabel)
        Me.FieldsPanel.Controls.Add(Me.CityLabel)
        Me.FieldsPanel.Controls.Add(Me.CityBox)
        Me.FieldsPanel.Controls.Add(Me.StreetBox)
        Me.FieldsPanel.Controls.Add(Me.StreetLabel)
        Me.FieldsPanel.Location = New System.Drawing.Point(30, 30)
        Me.FieldsPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FieldsPanel.Name = "FieldsPanel"
        Me.FieldsPanel.Size = New System.Drawing.Size(604, 365)
        Me.FieldsPanel.TabIndex = 1
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 323)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(604, 42)
        Me.ButtonPanel.TabIndex = 13
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(569, 0)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(35, 42)
        Me.OkButton.TabIndex = 11
        Me.OkButton.Text = "✓"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(39, 42)
        Me.CancelButton.TabIndex = 12
        Me.CancelButton.Text = "🞨"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'CountryBox
        '
        Me.CountryBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CountryBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CountryBox.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryBox.FormattingEnabled = True
        Me.CountryBox.Location = New System.Drawing.Point(165, 165)
        Me.CountryBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CountryBox.Name = "CountryBox"
        Me.CountryBox.Size = New System.Drawing.Size(375, 26)
        Me.CountryBox.TabIndex = 8
        '
        'FormattedBox
        '
        Me.FormattedBox.AcceptsReturn = True
        Me.FormattedBox.BackColor = System.Drawing.SystemColors.Info
        Me.FormattedBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FormattedBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormattedBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormattedBox.Location = New System.Drawing.Point(165, 200)
        Me.FormattedBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FormattedBox.MaxLength = 0
        Me.FormattedBox.Multiline = True
        Me.FormattedBox.Name = "FormattedBox"
        Me.FormattedBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormattedBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FormattedBox.Size = New System.Drawing.Size(375, 113)
        Me.FormattedBox.TabIndex = 10
        Me.FormattedBox.Tag = "16"
        '
        'FormattedLabel
        '
        Me.FormattedLabel.BackColor = System.Drawing.Color.Transparent
        Me.FormattedLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormattedLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormattedLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormattedLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FormattedLabel.Location = New System.Drawing.Point(11, 200)
        Me.FormattedLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FormattedLabel.Name = "FormattedLabel"
        Me.FormattedLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormattedLabel.Size = New System.Drawing.Size(147, 27)
        Me.FormattedLabel.TabIndex = 9
        Me.FormattedLabel.Text = "Formatted"
        Me.FormattedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StateLabel
        '
        Me.StateLabel.BackColor = System.Drawing.Color.Transparent
        Me.StateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StateLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.StateLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StateLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StateLabel.Location = New System.Drawing.Point(292, 132)
        Me.StateLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StateLabel.Name = "StateLabel"
        Me.StateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StateLabel.Size = New System.Drawing.Size(136, 26)
        Me.StateLabel.TabIndex = 5
        Me.StateLabel.Text = "State/Prov"
        Me.StateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StateBox
        '
        Me.StateBox.AcceptsReturn = True
        Me.StateBox.BackColor = System.Drawing.SystemColors.Window
        Me.StateBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.StateBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.StateBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StateBox.Location = New System.Drawing.Point(436, 131)
        Me.StateBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.StateBox.MaxLength = 0
        Me.StateBox.Name = "StateBox"
        Me.StateBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StateBox.Size = New System.Drawing.Size(104, 26)
        Me.StateBox.TabIndex = 6
        Me.StateBox.Tag = "18"
        '
        'CountryLabel
        '
        Me.CountryLabel.BackColor = System.Drawing.Color.Transparent
        Me.CountryLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountryLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CountryLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CountryLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CountryLabel.Location = New System.Drawing.Point(11, 165)
        Me.CountryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CountryLabel.Name = "CountryLabel"
        Me.CountryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountryLabel.Size = New System.Drawing.Size(147, 27)
        Me.CountryLabel.TabIndex = 7
        Me.CountryLabel.Text = "Country"
        Me.CountryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ZipBox
        '
        Me.ZipBox.AcceptsReturn = True
        Me.ZipBox.BackColor = System.Drawing.SystemColors.Window
        Me.ZipBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ZipBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ZipBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ZipBox.Location = New System.Drawing.Point(166, 131)
        Me.ZipBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ZipBox.MaxLength = 0
        Me.ZipBox.Name = "ZipBox"
        Me.ZipBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZipBox.Size = New System.Drawing.Size(104, 26)
        Me.ZipBox.TabIndex = 4
        Me.ZipBox.Tag = "19"
        '
        'ZipLabel
        '
        Me.ZipLabel.BackColor = System.Drawing.Color.Transparent
        Me.ZipLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ZipLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ZipLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ZipLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ZipLabel.Location = New System.Drawing.Point(11, 130)
        Me.ZipLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZipLabel.Name = "ZipLabel"
        Me.ZipLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZipLabel.Size = New System.Drawing.Size(147, 27)
        Me.ZipLabel.TabIndex = 3
        Me.ZipLabel.Text = "Zip"
        Me.ZipLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CityLabel
        '
        Me.CityLabel.BackColor = System.Drawing.Color.Transparent
        Me.CityLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CityLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CityLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CityLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CityLabel.Location = New System.Drawing.Point(11, 98)
        Me.CityLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CityLabel.Name = "CityLabel"
        Me.CityLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CityLabel.Size = New System.Drawing.Size(147, 27)
        Me.CityLabel.TabIndex = 1
        Me.CityLabel.Text = "City"
        Me.CityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CityBox
        '
        Me.CityBox.AcceptsReturn = True
        Me.CityBox.BackColor = System.Drawing.SystemColors.Window
        Me.CityBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CityBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CityBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CityBox.Location = New System.Drawing.Point(165, 98)
        Me.CityBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CityBox.MaxLength = 0
        Me.CityBox.Name = "CityBox"
        Me.CityBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CityBox.Size = New System.Drawing.Size(375, 26)
        Me.CityBox.TabIndex = 2
        Me.CityBox.Tag = "17"
        '
        'StreetBox
        '
        Me.StreetBox.AcceptsReturn = True
        Me.StreetBox.BackColor = System.Drawing.SystemColors.Window
        Me.StreetBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.StreetBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.StreetBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StreetBox.Location = New System.Drawing.Point(165, 3)
        Me.StreetBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.StreetBox.MaxLength = 0
        Me.StreetBox.Multiline = True
        Me.StreetBox.Name = "StreetBox"
        Me.StreetBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StreetBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StreetBox.Size = New System.Drawing.Size(375, 85)
        Me.StreetBox.TabIndex = 0
        Me.StreetBox.Tag = "16"
        '
        'StreetLabel
        '
        Me.StreetLabel.BackColor = System.Drawing.Color.Transparent
        Me.StreetLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StreetLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.StreetLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StreetLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StreetLabel.Location = New System.Drawing.Point(11, 3)
        Me.StreetLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StreetLabel.Name = "StreetLabel"
        Me.StreetLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StreetLabel.Size = New System.Drawing.Size(147, 27)
        Me.StreetLabel.TabIndex = 0
        Me.StreetLabel.Text = "Street"
        Me.StreetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LoadTimer
        '
        '
        'AddressForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Aquamarine
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(672, 430)
        Me.Controls.Add(Me.FieldsPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AddressForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.FieldsPanel.ResumeLayout(False)
        Me.FieldsPanel.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FieldsPanel As Panel
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents OkButton As Button
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents CountryBox As ComboBox
    Public WithEvents FormattedBox As TextBox
    Public WithEvents FormattedLabel As Label
    Public WithEvents StateLabel As Label
    Public WithEvents StateBox As TextBox
    Public WithEvents CountryLabel As Label
    Public WithEvents ZipBox As TextBox
    Public WithEvents ZipLabel As Label
    Public WithEvents CityLabel As Label
    Public WithEvents CityBox As TextBox
    Public WithEvents StreetBox As TextBox
    Public WithEvents StreetLabel As Label
    Friend WithEvents LoadTimer As Timer
End Class
