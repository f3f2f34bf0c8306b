<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanguageSelectionForm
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
        Me.LanguageComboBox = New System.Windows.Forms.ComboBox()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'LanguageComboBox
        '
        Me.LanguageComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageComboBox.FormattingEnabled = True
        Me.LanguageComboBox.Location = New System.Drawing.Point(34, 63)
        Me.LanguageComboBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LanguageComboBox.Name = "LanguageComboBox"
        Me.LanguageComboBox.Size = New System.Drawing.Size(353, 33)
        Me.LanguageComboBox.TabIndex = 0
        '
        'PromptLabel
        '
        Me.PromptLabel.AutoSize = True
        Me.PromptLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PromptLabel.ForeColor = System.Drawing.Color.Black
        Me.PromptLabel.Location = New System.Drawing.Point(15, 22)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.Size = New System.Drawing.Size(153, 25)
        Me.PromptLabel.TabIndex = 2
        Me.PromptLabel.Text = "Select language"
        '
        'HelpTips
        '
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.Color.Black
        Me.CloseButton.Location = New System.Drawing.Point(0, 0)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(50, 39)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "🞨"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.Transparent
        Me.ConfirmButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConfirmButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ConfirmButton.FlatAppearance.BorderSize = 0
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.Color.ForestGreen
        Me.ConfirmButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ConfirmButton.Location = New System.Drawing.Point(358, 0)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(50, 39)
        Me.ConfirmButton.TabIndex = 3
        Me.ConfirmButton.Text = "✓"
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.ConfirmButton)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(10, 157)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(408, 39)
        Me.ButtonPanel.TabIndex = 5
        '
        'LanguageSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(428, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.PromptLabel)
        Me.Controls.Add(Me.LanguageComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LanguageSelectionForm"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dralano®"
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LanguageComboBox As ComboBox
    Friend WithEvents PromptLabel As Label

    Friend WithEvents HelpTips As ToolTip
    Friend WithEvents CloseButton As Button
    Friend WithEvents ConfirmButton As Button
    Friend WithEvents ButtonPanel As Panel
End Class
