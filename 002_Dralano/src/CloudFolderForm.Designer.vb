<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CloudFolderForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DropboxRadio = New System.Windows.Forms.RadioButton()
        Me.OneDriveRadio = New System.Windows.Forms.RadioButton()
        Me.GoogleDriveRadio = New System.Windows.Forms.RadioButton()
        Me.OtherFolderRadio = New System.Windows.Forms.RadioButton()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.TipLabel = New System.Windows.Forms.Label()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DropboxRadio
        '
        Me.DropboxRadio.AutoSize = True
        Me.DropboxRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DropboxRadio.ForeColor = System.Drawing.Color.White
        Me.DropboxRadio.Location = New System.Drawing.Point(99, 152)
        Me.DropboxRadio.Name = "DropboxRadio"
        Me.DropboxRadio.Size = New System.Drawing.Size(111, 29)
        Me.DropboxRadio.TabIndex = 0
        Me.DropboxRadio.TabStop = True
        Me.DropboxRadio.Text = "Dropbox"
        Me.DropboxRadio.UseVisualStyleBackColor = True
        '
        'OneDriveRadio
        '
        Me.OneDriveRadio.AutoSize = True
        Me.OneDriveRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneDriveRadio.ForeColor = System.Drawing.Color.White
        Me.OneDriveRadio.Location = New System.Drawing.Point(99, 190)
        Me.OneDriveRadio.Name = "OneDriveRadio"
        Me.OneDriveRadio.Size = New System.Drawing.Size(120, 29)
        Me.OneDriveRadio.TabIndex = 1
        Me.OneDriveRadio.TabStop = True
        Me.OneDriveRadio.Text = "OneDrive"
        Me.OneDriveRadio.UseVisualStyleBackColor = True
        '
        'GoogleDriveRadio
        '
        Me.GoogleDriveRadio.AutoSize = True
        Me.GoogleDriveRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GoogleDriveRadio.ForeColor = System.Drawing.Color.White
        Me.GoogleDriveRadio.Location = New System.Drawing.Point(99, 229)
        Me.GoogleDriveRadio.Name = "GoogleDriveRadio"
        Me.GoogleDriveRadio.Size = New System.Drawing.Size(150, 29)
        Me.GoogleDriveRadio.TabIndex = 2
        Me.GoogleDriveRadio.TabStop = True
        Me.GoogleDriveRadio.Text = "Google Drive"
        Me.GoogleDriveRadio.UseVisualStyleBackColor = True
        '
        'OtherFolderRadio
        '
        Me.OtherFolderRadio.AutoSize = True
        Me.OtherFolderRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherFolderRadio.ForeColor = System.Drawing.Color.White
        Me.OtherFolderRadio.Location = New System.Drawing.Point(99, 289)
        Me.OtherFolderRadio.Name = "OtherFolderRadio"
        Me.OtherFolderRadio.Size = New System.Drawing.Size(139, 29)
        Me.OtherFolderRadio.TabIndex = 3
        Me.OtherFolderRadio.TabStop = True
        Me.OtherFolderRadio.Text = "Other folder"
        Me.OtherFolderRadio.UseVisualStyleBackColor = True
        '
        'PathTextBox
        '
        Me.PathTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathTextBox.Location = New System.Drawing.Point(137, 324)
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.Size = New System.Drawing.Size(527, 28)
        Me.PathTextBox.TabIndex = 4
        '
        'FolderDialog
        '
        Me.FolderDialog.Description = "Select folder for keeping encrypted files"
        Me.FolderDialog.RootFolder = System.Environment.SpecialFolder.Personal
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(15, 382)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(748, 48)
        Me.ButtonPanel.TabIndex = 6
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.CancelButton.ForeColor = System.Drawing.Color.White
        Me.CancelButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(46, 48)
        Me.CancelButton.TabIndex = 31
        Me.CancelButton.Text = "🞨"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.Color.White
        Me.OkButton.Location = New System.Drawing.Point(702, 0)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(46, 48)
        Me.OkButton.TabIndex = 30
        Me.OkButton.Text = "✓"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'InstructionLabel
        '
        Me.InstructionLabel.AutoSize = True
        Me.InstructionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionLabel.ForeColor = System.Drawing.Color.White
        Me.InstructionLabel.Location = New System.Drawing.Point(46, 42)
        Me.InstructionLabel.Name = "InstructionLabel"
        Me.InstructionLabel.Size = New System.Drawing.Size(538, 25)
        Me.InstructionLabel.TabIndex = 7
        Me.InstructionLabel.Text = "Select the folder where to save all your encrypted files:"
        '
        'TipLabel
        '
        Me.TipLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipLabel.ForeColor = System.Drawing.Color.White
        Me.TipLabel.Location = New System.Drawing.Point(94, 90)
        Me.TipLabel.Name = "TipLabel"
        Me.TipLabel.Size = New System.Drawing.Size(620, 53)
        Me.TipLabel.TabIndex = 8
        Me.TipLabel.Text = "Tip: save the files in a cloud folder, if you want access them from all your devi" &
    "ces."
        '
        'BrowseButton
        '
        Me.BrowseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BrowseButton.FlatAppearance.BorderSize = 0
        Me.BrowseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BrowseButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.ForeColor = System.Drawing.Color.White
        Me.BrowseButton.Location = New System.Drawing.Point(670, 313)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(0)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(44, 44)
        Me.BrowseButton.TabIndex = 16
        Me.BrowseButton.Text = "📂"
        Me.ToolTip.SetToolTip(Me.BrowseButton, "Browse")
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'CloudFolderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(778, 445)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.TipLabel)
        Me.Controls.Add(Me.InstructionLabel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.OtherFolderRadio)
        Me.Controls.Add(Me.GoogleDriveRadio)
        Me.Controls.Add(Me.OneDriveRadio)
        Me.Controls.Add(Me.DropboxRadio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "CloudFolderForm"
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cloud"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DropboxRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OneDriveRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GoogleDriveRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OtherFolderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
    Friend WithEvents TipLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
