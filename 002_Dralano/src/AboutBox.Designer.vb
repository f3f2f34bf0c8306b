<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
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

    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox))
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutPanel
        '
        Me.LayoutPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.LayoutPanel.ColumnCount = 2
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.28351!))
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.71649!))
        Me.LayoutPanel.Controls.Add(Me.ProductNameLabel, 1, 0)
        Me.LayoutPanel.Controls.Add(Me.VersionLabel, 1, 1)
        Me.LayoutPanel.Controls.Add(Me.CopyrightLabel, 1, 2)
        Me.LayoutPanel.Controls.Add(Me.CompanyLabel, 1, 3)
        Me.LayoutPanel.Controls.Add(Me.DescriptionBox, 1, 4)
        Me.LayoutPanel.Controls.Add(Me.LogoPictureBox, 0, 1)
        Me.LayoutPanel.Controls.Add(Me.CloseButton, 1, 5)
        Me.LayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutPanel.Location = New System.Drawing.Point(20, 20)
        Me.LayoutPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LayoutPanel.Name = "LayoutPanel"
        Me.LayoutPanel.RowCount = 6
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.75771!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.726872!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.35242!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.13216!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.81498!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.21586!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(843, 464)
        Me.LayoutPanel.TabIndex = 0
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.AutoSize = True
        Me.ProductNameLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductNameLabel.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameLabel.ForeColor = System.Drawing.Color.White
        Me.ProductNameLabel.Location = New System.Drawing.Point(238, 16)
        Me.ProductNameLabel.Margin = New System.Windows.Forms.Padding(9, 16, 4, 0)
        Me.ProductNameLabel.MaximumSize = New System.Drawing.Size(0, 44)
        Me.ProductNameLabel.Name = "ProductNameLabel"
        Me.ProductNameLabel.Size = New System.Drawing.Size(601, 44)
        Me.ProductNameLabel.TabIndex = 0
        Me.ProductNameLabel.Text = "Dralano ®"
        '
        'VersionLabel
        '
        Me.VersionLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.VersionLabel.ForeColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(243, 67)
        Me.VersionLabel.Margin = New System.Windows.Forms.Padding(14, 0, 4, 0)
        Me.VersionLabel.MaximumSize = New System.Drawing.Size(0, 26)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(596, 26)
        Me.VersionLabel.TabIndex = 0
        Me.VersionLabel.Text = "Version"
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CopyrightLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CopyrightLabel.ForeColor = System.Drawing.Color.White
        Me.CopyrightLabel.Location = New System.Drawing.Point(243, 93)
        Me.CopyrightLabel.Margin = New System.Windows.Forms.Padding(14, 0, 4, 0)
        Me.CopyrightLabel.MaximumSize = New System.Drawing.Size(0, 26)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(596, 26)
        Me.CopyrightLabel.TabIndex = 0
        Me.CopyrightLabel.Text = "Copyright"
        Me.CopyrightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompanyLabel
        '
        Me.CompanyLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompanyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CompanyLabel.ForeColor = System.Drawing.Color.White
        Me.CompanyLabel.Location = New System.Drawing.Point(243, 140)
        Me.CompanyLabel.Margin = New System.Windows.Forms.Padding(14, 0, 4, 0)
        Me.CompanyLabel.MaximumSize = New System.Drawing.Size(0, 26)
        Me.CompanyLabel.Name = "CompanyLabel"
        Me.CompanyLabel.Size = New System.Drawing.Size(596, 26)
        Me.CompanyLabel.TabIndex = 0
        Me.CompanyLabel.Text = "Company Name"
        Me.CompanyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DescriptionBox
        '
        Me.DescriptionBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.DescriptionBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DescriptionBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DescriptionBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionBox.ForeColor = System.Drawing.Color.White
        Me.DescriptionBox.Location = New System.Drawing.Point(238, 191)
        Me.DescriptionBox.Margin = New System.Windows.Forms.Padding(9, 5, 4, 5)
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "DescriptionBox"
        Me.DescriptionBox.ReadOnly = True
        Me.DescriptionBox.Size = New System.Drawing.Size(601, 198)
        Me.DescriptionBox.TabIndex = 0
        Me.DescriptionBox.TabStop = False
        Me.DescriptionBox.Text = resources.GetString("c2026.Text")
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImage = CType(resources.GetObject("LogoPictureBox.BackgroundImage"), System.Drawing.Image)
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LogoPictureBox.Location = New System.Drawing.Point(4, 72)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LayoutPanel.SetRowSpan(Me.LogoPictureBox, 6)
        Me.LogoPictureBox.Size = New System.Drawing.Size(186, 154)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.CloseButton.ForeColor = System.Drawing.Color.White
        Me.CloseButton.Location = New System.Drawing.Point(767, 401)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(72, 48)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "✓"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'AboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(883, 504)
        Me.Controls.Add(Me.LayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Microsoft® Visual Studio® 2010"
        Me.LayoutPanel.ResumeLayout(False)
        Me.LayoutPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
