Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CategoryContactForm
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
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CategoryBox = New System.Windows.Forms.ComboBox()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.labContact = New System.Windows.Forms.Label()
        Me.ContactBox = New System.Windows.Forms.ComboBox()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.White
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(533, 7)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(40, 28)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "🞨"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'CategoryBox
        '
        Me.CategoryBox.FormattingEnabled = True
        Me.CategoryBox.Location = New System.Drawing.Point(171, 12)
        Me.CategoryBox.Name = "CategoryBox"
        Me.CategoryBox.Size = New System.Drawing.Size(333, 28)
        Me.CategoryBox.TabIndex = 1
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Location = New System.Drawing.Point(8, 15)
        Me.CategoryLabel.Name = "CategoryLabel"
        Me.CategoryLabel.Size = New System.Drawing.Size(73, 20)
        Me.CategoryLabel.TabIndex = 2
        Me.CategoryLabel.Text = "Category"
        '
        'labContact
        '
        Me.labContact.AutoSize = True
        Me.labContact.Location = New System.Drawing.Point(8, 49)
        Me.labContact.Name = "labContact"
        Me.labContact.Size = New System.Drawing.Size(65, 20)
        Me.labContact.TabIndex = 5
        Me.labContact.Text = "Contact"
        '
        'ContactBox
        '
        Me.ContactBox.FormattingEnabled = True
        Me.ContactBox.Location = New System.Drawing.Point(171, 46)
        Me.ContactBox.Name = "ContactBox"
        Me.ContactBox.Size = New System.Drawing.Size(333, 28)
        Me.ContactBox.Sorted = True
        Me.ContactBox.TabIndex = 4
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.White
        Me.ConfirmButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ConfirmButton.FlatAppearance.BorderSize = 0
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.Location = New System.Drawing.Point(533, 41)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(40, 36)
        Me.ConfirmButton.TabIndex = 3
        Me.ConfirmButton.Text = "→"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'CategoryContactForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(581, 86)
        Me.Controls.Add(Me.labContact)
        Me.Controls.Add(Me.ContactBox)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CategoryLabel)
        Me.Controls.Add(Me.CategoryBox)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "CategoryContactForm"
        Me.Text = "CategoryContactForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CloseButton As Button
    Friend WithEvents CategoryBox As ComboBox
    Friend WithEvents CategoryLabel As Label
    Friend WithEvents labContact As Label
    Friend WithEvents ContactBox As ComboBox
    Friend WithEvents ConfirmButton As Button
End Class
