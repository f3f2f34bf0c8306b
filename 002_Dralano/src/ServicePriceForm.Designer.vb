<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServicePriceForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ListPanel = New System.Windows.Forms.Panel()
        Me.ServiceListView = New System.Windows.Forms.ListView()
        Me.NameColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PriceColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panAddTop = New System.Windows.Forms.Panel()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ConfirmPanel = New System.Windows.Forms.Panel()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.DetailsPanel = New System.Windows.Forms.Panel()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.PriceTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.FooterPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.ListPanel.SuspendLayout()
        Me.panAddTop.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.ConfirmPanel.SuspendLayout()
        Me.DetailsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.BackButton)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPanel.Location = New System.Drawing.Point(20, 468)
        Me.FooterPanel.Name = "FooterPanel"
        Me.FooterPanel.Size = New System.Drawing.Size(1051, 54)
        Me.FooterPanel.TabIndex = 44
        '
        'BackButton
        '
        Me.BackButton.BackColor = System.Drawing.Color.Transparent
        Me.BackButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BackButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.BackButton.FlatAppearance.BorderSize = 0
        Me.BackButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BackButton.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackButton.Location = New System.Drawing.Point(0, 0)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(0)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(57, 54)
        Me.BackButton.TabIndex = 53
        Me.BackButton.Text = "⭠"
        Me.BackButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BackButton.UseVisualStyleBackColor = False
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.TitleLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(20, 20)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(1051, 50)
        Me.HeaderPanel.TabIndex = 54
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(15, 10)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(644, 26)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Services"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListPanel
        '
        Me.ListPanel.Controls.Add(Me.ServiceListView)
        Me.ListPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListPanel.Location = New System.Drawing.Point(20, 70)
        Me.ListPanel.Name = "ListPanel"
        Me.ListPanel.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.ListPanel.Size = New System.Drawing.Size(494, 398)
        Me.ListPanel.TabIndex = 55
        '
        'ServiceListView
        '
        Me.ServiceListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ServiceListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn, Me.PriceColumn})
        Me.ServiceListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServiceListView.FullRowSelect = True
        Me.ServiceListView.GridLines = True
        Me.ServiceListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ServiceListView.HideSelection = False
        Me.ServiceListView.Location = New System.Drawing.Point(0, 0)
        Me.ServiceListView.Name = "ServiceListView"
        Me.ServiceListView.Size = New System.Drawing.Size(474, 398)
        Me.ServiceListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ServiceListView.TabIndex = 42
        Me.ServiceListView.UseCompatibleStateImageBehavior = False
        Me.ServiceListView.View = System.Windows.Forms.View.Details
        '
        'panAddTop
        '
        Me.panAddTop.Controls.Add(Me.ActionPanel)
        Me.panAddTop.Controls.Add(Me.AddButton)
        Me.panAddTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panAddTop.Location = New System.Drawing.Point(514, 70)
        Me.panAddTop.Name = "panAddTop"
        Me.panAddTop.Size = New System.Drawing.Size(557, 49)
        Me.panAddTop.TabIndex = 56
        '
        'ActionPanel
        '
        Me.ActionPanel.Controls.Add(Me.DeleteButton)
        Me.ActionPanel.Controls.Add(Me.EditButton)
        Me.ActionPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ActionPanel.Location = New System.Drawing.Point(0, 0)
        Me.ActionPanel.Name = "ActionPanel"
        Me.ActionPanel.Size = New System.Drawing.Size(237, 49)
        Me.ActionPanel.TabIndex = 12
        Me.ActionPanel.Visible = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Arial Narrow", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.Location = New System.Drawing.Point(0, 0)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(53, 49)
        Me.DeleteButton.TabIndex = 9
        Me.DeleteButton.Text = "🗑"
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'EditButton
        '
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EditButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditButton.Location = New System.Drawing.Point(200, 0)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(0)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(37, 49)
        Me.EditButton.TabIndex = 10
        Me.EditButton.Text = "🖉"
        Me.EditButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.Location = New System.Drawing.Point(523, 0)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(34, 49)
        Me.AddButton.TabIndex = 11
        Me.AddButton.Text = "🞡"
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'ConfirmPanel
        '
        Me.ConfirmPanel.Controls.Add(Me.ConfirmButton)
        Me.ConfirmPanel.Controls.Add(Me.CancelButton)
        Me.ConfirmPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ConfirmPanel.Location = New System.Drawing.Point(514, 417)
        Me.ConfirmPanel.Name = "ConfirmPanel"
        Me.ConfirmPanel.Size = New System.Drawing.Size(557, 51)
        Me.ConfirmPanel.TabIndex = 57
        Me.ConfirmPanel.Visible = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.Transparent
        Me.ConfirmButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConfirmButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ConfirmButton.FlatAppearance.BorderSize = 0
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.Location = New System.Drawing.Point(511, 0)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(46, 51)
        Me.ConfirmButton.TabIndex = 4
        Me.ConfirmButton.Text = "✓"
        Me.ConfirmButton.UseVisualStyleBackColor = False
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
        Me.CancelButton.Size = New System.Drawing.Size(62, 51)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "🞨"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'DetailsPanel
        '
        Me.DetailsPanel.Controls.Add(Me.NameTextBox)
        Me.DetailsPanel.Controls.Add(Me.PriceLabel)
        Me.DetailsPanel.Controls.Add(Me.PriceTextBox)
        Me.DetailsPanel.Controls.Add(Me.NameLabel)
        Me.DetailsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsPanel.Location = New System.Drawing.Point(514, 119)
        Me.DetailsPanel.Name = "DetailsPanel"
        Me.DetailsPanel.Size = New System.Drawing.Size(557, 298)
        Me.DetailsPanel.TabIndex = 58
        Me.DetailsPanel.Visible = False
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.NameTextBox.Location = New System.Drawing.Point(40, 64)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(487, 28)
        Me.NameTextBox.TabIndex = 49
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = True
        Me.PriceLabel.Location = New System.Drawing.Point(25, 111)
        Me.PriceLabel.Name = "PriceLabel"
        Me.PriceLabel.Size = New System.Drawing.Size(114, 20)
        Me.PriceLabel.TabIndex = 52
        Me.PriceLabel.Text = "Standard Price"
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceTextBox.Location = New System.Drawing.Point(40, 138)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.Size = New System.Drawing.Size(99, 28)
        Me.PriceTextBox.TabIndex = 50
        Me.PriceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(25, 37)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(41, 20)
        Me.NameLabel.TabIndex = 51
        Me.NameLabel.Text = "Item"
        '
        'ServicePriceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.ClientSize = New System.Drawing.Size(1091, 542)
        Me.Controls.Add(Me.DetailsPanel)
        Me.Controls.Add(Me.ConfirmPanel)
        Me.Controls.Add(Me.panAddTop)
        Me.Controls.Add(Me.ListPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ServicePriceForm"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Services"
        Me.FooterPanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.ListPanel.ResumeLayout(False)
        Me.panAddTop.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.ConfirmPanel.ResumeLayout(False)
        Me.DetailsPanel.ResumeLayout(False)
        Me.DetailsPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FooterPanel As Panel
    Friend WithEvents BackButton As Button
    Friend WithEvents UpdateTimer As Timer
    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents ListPanel As Panel
    Friend WithEvents ServiceListView As ListView
    Friend WithEvents NameColumn As ColumnHeader
    Friend WithEvents PriceColumn As ColumnHeader
    Friend WithEvents panAddTop As Panel
    Friend WithEvents ActionPanel As Panel
    Friend WithEvents DeleteButton As Button
    Friend WithEvents EditButton As Button
    Friend WithEvents AddButton As Button
    Friend WithEvents ConfirmPanel As Panel
    Friend WithEvents ConfirmButton As Button
    Friend Shadows WithEvents CancelButton As Button
    Friend WithEvents DetailsPanel As Panel
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents PriceLabel As Label
    Friend WithEvents PriceTextBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents TitleLabel As Label
End Class
