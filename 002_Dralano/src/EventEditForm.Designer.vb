<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventEditForm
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
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.StartLabel = New System.Windows.Forms.Label()
        Me.StartPicker = New System.Windows.Forms.DateTimePicker()
        Me.EndLabel = New System.Windows.Forms.Label()
        Me.EndPicker = New System.Windows.Forms.DateTimePicker()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.NotesText = New System.Windows.Forms.TextBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.DiscardButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        'ContactLabel
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactLabel.Location = New System.Drawing.Point(12, 12)
        Me.ContactLabel.Name = "ContactLabel"
        Me.ContactLabel.Size = New System.Drawing.Size(0, 16)
        Me.ContactLabel.TabIndex = 0
        'StartLabel
        Me.StartLabel.AutoSize = True
        Me.StartLabel.Location = New System.Drawing.Point(12, 46)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(29, 13)
        Me.StartLabel.TabIndex = 1
        Me.StartLabel.Text = "Start"
        'StartPicker
        Me.StartPicker.CustomFormat = "yyyy-MM-dd  HH:mm"
        Me.StartPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartPicker.Location = New System.Drawing.Point(100, 42)
        Me.StartPicker.Name = "StartPicker"
        Me.StartPicker.Size = New System.Drawing.Size(200, 20)
        Me.StartPicker.TabIndex = 2
        'EndLabel
        Me.EndLabel.AutoSize = True
        Me.EndLabel.Location = New System.Drawing.Point(12, 76)
        Me.EndLabel.Name = "EndLabel"
        Me.EndLabel.Size = New System.Drawing.Size(26, 13)
        Me.EndLabel.TabIndex = 3
        Me.EndLabel.Text = "End"
        'EndPicker
        Me.EndPicker.CustomFormat = "yyyy-MM-dd  HH:mm"
        Me.EndPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndPicker.Location = New System.Drawing.Point(100, 72)
        Me.EndPicker.Name = "EndPicker"
        Me.EndPicker.Size = New System.Drawing.Size(200, 20)
        Me.EndPicker.TabIndex = 4
        'NotesLabel
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Location = New System.Drawing.Point(12, 104)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(35, 13)
        Me.NotesLabel.TabIndex = 5
        Me.NotesLabel.Text = "Notes"
        'NotesText
        Me.NotesText.Location = New System.Drawing.Point(12, 122)
        Me.NotesText.Multiline = True
        Me.NotesText.Name = "NotesText"
        Me.NotesText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NotesText.Size = New System.Drawing.Size(288, 80)
        Me.NotesText.TabIndex = 6
        'OkButton
        Me.OkButton.Location = New System.Drawing.Point(12, 214)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(90, 26)
        Me.OkButton.TabIndex = 7
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        'DeleteButton
        Me.DeleteButton.Location = New System.Drawing.Point(111, 214)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(90, 26)
        Me.DeleteButton.TabIndex = 8
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        'DiscardButton
        Me.DiscardButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DiscardButton.Location = New System.Drawing.Point(210, 214)
        Me.DiscardButton.Name = "DiscardButton"
        Me.DiscardButton.Size = New System.Drawing.Size(90, 26)
        Me.DiscardButton.TabIndex = 9
        Me.DiscardButton.Text = "Cancel"
        Me.DiscardButton.UseVisualStyleBackColor = True
        'EventEditForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.DiscardButton
        Me.ClientSize = New System.Drawing.Size(312, 252)
        Me.Controls.Add(Me.DiscardButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.NotesText)
        Me.Controls.Add(Me.NotesLabel)
        Me.Controls.Add(Me.EndPicker)
        Me.Controls.Add(Me.EndLabel)
        Me.Controls.Add(Me.StartPicker)
        Me.Controls.Add(Me.StartLabel)
        Me.Controls.Add(Me.ContactLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventEditForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Appointment"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContactLabel As Label
    Friend WithEvents StartLabel As Label
    Friend WithEvents StartPicker As DateTimePicker
    Friend WithEvents EndLabel As Label
    Friend WithEvents EndPicker As DateTimePicker
    Friend WithEvents NotesLabel As Label
    Friend WithEvents NotesText As TextBox
    Friend WithEvents OkButton As Button
    Friend WithEvents DeleteButton As Button
    Friend WithEvents DiscardButton As Button
End Class
