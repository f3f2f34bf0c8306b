<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactPicker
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
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ComboPanel = New System.Windows.Forms.Panel()
        Me.ContactList = New System.Windows.Forms.ComboBox()
        Me.CategoryList = New System.Windows.Forms.ComboBox()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.ButtonPanel.SuspendLayout()
        Me.ComboPanel.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 65)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Padding = New System.Windows.Forms.Padding(5)
        Me.ButtonPanel.Size = New System.Drawing.Size(707, 54)
        Me.ButtonPanel.TabIndex = 220
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.Color.Green
        Me.OkButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OkButton.Location = New System.Drawing.Point(645, 5)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(0)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(57, 44)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "✓"
        Me.OkButton.UseVisualStyleBackColor = False
        Me.OkButton.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CloseButton.Location = New System.Drawing.Point(5, 5)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(55, 44)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "🞨"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'PollTimer
        '
        Me.PollTimer.Interval = 50
        '
        'ComboPanel
        '
        Me.ComboPanel.BackColor = System.Drawing.Color.Transparent
        Me.ComboPanel.Controls.Add(Me.ContactList)
        Me.ComboPanel.Controls.Add(Me.CategoryList)
        Me.ComboPanel.Location = New System.Drawing.Point(25, 22)
        Me.ComboPanel.Name = "ComboPanel"
        Me.ComboPanel.Size = New System.Drawing.Size(654, 36)
        Me.ComboPanel.TabIndex = 230
        '
        'ContactList
        '
        Me.ContactList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ContactList.Dock = System.Windows.Forms.DockStyle.Left
        Me.ContactList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactList.FormattingEnabled = True
        Me.ContactList.Location = New System.Drawing.Point(0, 0)
        Me.ContactList.Name = "ContactList"
        Me.ContactList.Size = New System.Drawing.Size(391, 30)
        Me.ContactList.Sorted = True
        Me.ContactList.TabIndex = 32
        '
        'CategoryList
        '
        Me.CategoryList.Dock = System.Windows.Forms.DockStyle.Right
        Me.CategoryList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CategoryList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryList.ForeColor = System.Drawing.Color.DarkGray
        Me.CategoryList.FormattingEnabled = True
        Me.CategoryList.Location = New System.Drawing.Point(417, 0)
        Me.CategoryList.Name = "CategoryList"
        Me.CategoryList.Size = New System.Drawing.Size(237, 30)
        Me.CategoryList.TabIndex = 31
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.ComboPanel)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(707, 65)
        Me.MainPanel.TabIndex = 231
        '
        'ContactPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(707, 119)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContactPicker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Contact"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ComboPanel.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonPanel As Panel
    Public WithEvents OkButton As Button
    Public WithEvents CloseButton As Button
    Friend WithEvents PollTimer As Timer
    Friend WithEvents ComboPanel As Panel
    Friend WithEvents ContactList As ComboBox
    Friend WithEvents CategoryList As ComboBox
    Friend WithEvents MainPanel As Panel
End Class
