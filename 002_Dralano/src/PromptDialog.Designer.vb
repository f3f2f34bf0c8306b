<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PromptDialog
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
        Me.DismissButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.InputBox = New Dralano.SensitivityPicker()
        Me.SuspendLayout()
        '
        'DismissButton
        '
        Me.DismissButton.BackColor = System.Drawing.Color.Transparent
        Me.DismissButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DismissButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DismissButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.DismissButton.FlatAppearance.BorderSize = 0
        Me.DismissButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DismissButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.DismissButton.Location = New System.Drawing.Point(0, 0)
        Me.DismissButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DismissButton.Name = "DismissButton"
        Me.DismissButton.Size = New System.Drawing.Size(40, 38)
        Me.DismissButton.TabIndex = 30
        Me.DismissButton.Text = "🞨"
        Me.DismissButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DismissButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.Transparent
        Me.ConfirmButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConfirmButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ConfirmButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ConfirmButton.FlatAppearance.BorderSize = 0
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.ConfirmButton.Location = New System.Drawing.Point(418, 0)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(44, 38)
        Me.ConfirmButton.TabIndex = 29
        Me.ConfirmButton.Text = "✓"
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'InputBox
        '
        Me.InputBox.Location = New System.Drawing.Point(40, 3)
        Me.InputBox.Margin = New System.Windows.Forms.Padding(0)
        Me.InputBox.Name = "InputBox"
        Me.InputBox.Size = New System.Drawing.Size(250, 32)
        Me.InputBox.TabIndex = 32
        '
        'PromptDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.DismissButton
        Me.ClientSize = New System.Drawing.Size(462, 38)
        Me.ControlBox = False
        Me.Controls.Add(Me.InputBox)
        Me.Controls.Add(Me.DismissButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "PromptDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PromptDialog"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DismissButton As Button
    Friend WithEvents ConfirmButton As Button
    Friend WithEvents InputBox As SensitivityPicker
End Class
