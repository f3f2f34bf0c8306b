<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PinEntryForm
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
		Me.DisplayPanel = New System.Windows.Forms.Panel()
		Me.tlpTop = New System.Windows.Forms.TableLayoutPanel()
		Me.BackspaceButton = New System.Windows.Forms.Button()
		Me.PinTextBox = New System.Windows.Forms.TextBox()
		Me.KeypadPanel = New System.Windows.Forms.Panel()
		Me.tlpBottom = New System.Windows.Forms.TableLayoutPanel()
		Me.OkButton = New System.Windows.Forms.Button()
		Me.DigitButton0 = New System.Windows.Forms.Button()
		Me.CancelButton = New System.Windows.Forms.Button()
		Me.DigitButton9 = New System.Windows.Forms.Button()
		Me.DigitButton8 = New System.Windows.Forms.Button()
		Me.DigitButton7 = New System.Windows.Forms.Button()
		Me.DigitButton6 = New System.Windows.Forms.Button()
		Me.DigitButton5 = New System.Windows.Forms.Button()
		Me.DigitButton4 = New System.Windows.Forms.Button()
		Me.DigitButton3 = New System.Windows.Forms.Button()
		Me.DigitButton2 = New System.Windows.Forms.Button()
		Me.DigitButton1 = New System.Windows.Forms.Button()
		Me.DisplayPanel.SuspendLayout()
		Me.tlpTop.SuspendLayout()
		Me.KeypadPanel.SuspendLayout()
		Me.tlpBottom.SuspendLayout()
		Me.SuspendLayout()
		'
		'DisplayPanel
		'
		Me.DisplayPanel.Controls.Add(Me.tlpTop)
		Me.DisplayPanel.Dock = System.Windows.Forms.DockStyle.Top
		Me.DisplayPanel.Location = New System.Drawing.Point(0, 0)
		Me.DisplayPanel.Name = "DisplayPanel"
		Me.DisplayPanel.Size = New System.Drawing.Size(197, 44)
		Me.DisplayPanel.TabIndex = 4
		'
		'tlpTop
		'
		Me.tlpTop.ColumnCount = 2
		Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
		Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
		Me.tlpTop.Controls.Add(Me.BackspaceButton, 0, 0)
		Me.tlpTop.Controls.Add(Me.PinTextBox, 0, 0)
		Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpTop.Location = New System.Drawing.Point(0, 0)
		Me.tlpTop.Name = "tlpTop"
		Me.tlpTop.RowCount = 1
		Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.tlpTop.Size = New System.Drawing.Size(197, 44)
		Me.tlpTop.TabIndex = 0
		'
		'BackspaceButton
		'
		Me.BackspaceButton.BackColor = System.Drawing.Color.Transparent
		Me.BackspaceButton.Dock = System.Windows.Forms.DockStyle.Fill
		Me.BackspaceButton.FlatAppearance.BorderSize = 0
		Me.BackspaceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BackspaceButton.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
		Me.BackspaceButton.Location = New System.Drawing.Point(160, 3)
		Me.BackspaceButton.Name = "BackspaceButton"
		Me.BackspaceButton.Size = New System.Drawing.Size(34, 38)
		Me.BackspaceButton.TabIndex = 2
		Me.BackspaceButton.Text = "🠄"
		Me.BackspaceButton.UseVisualStyleBackColor = False
		'
		'PinTextBox
		'
		Me.PinTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.PinTextBox.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.PinTextBox.Font = New System.Drawing.Font("Wingdings", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.PinTextBox.Location = New System.Drawing.Point(3, 5)
		Me.PinTextBox.Name = "PinTextBox"
		Me.PinTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(108)
		Me.PinTextBox.Size = New System.Drawing.Size(151, 36)
		Me.PinTextBox.TabIndex = 1
		'
		'KeypadPanel
		'
		Me.KeypadPanel.Controls.Add(Me.tlpBottom)
		Me.KeypadPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.KeypadPanel.Location = New System.Drawing.Point(0, 44)
		Me.KeypadPanel.Name = "KeypadPanel"
		Me.KeypadPanel.Size = New System.Drawing.Size(197, 183)
		Me.KeypadPanel.TabIndex = 5
		'
		'tlpBottom
		'
		Me.tlpBottom.ColumnCount = 3
		Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
		Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
		Me.tlpBottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
		Me.tlpBottom.Controls.Add(Me.OkButton, 2, 3)
		Me.tlpBottom.Controls.Add(Me.DigitButton0, 1, 3)
		Me.tlpBottom.Controls.Add(Me.CancelButton, 0, 3)
		Me.tlpBottom.Controls.Add(Me.DigitButton9, 2, 2)
		Me.tlpBottom.Controls.Add(Me.DigitButton8, 1, 2)
		Me.tlpBottom.Controls.Add(Me.DigitButton7, 0, 2)
		Me.tlpBottom.Controls.Add(Me.DigitButton6, 2, 1)
		Me.tlpBottom.Controls.Add(Me.DigitButton5, 1, 1)
		Me.tlpBottom.Controls.Add(Me.DigitButton4, 0, 1)
		Me.tlpBottom.Controls.Add(Me.DigitButton3, 2, 0)
		Me.tlpBottom.Controls.Add(Me.DigitButton2, 1, 0)
		Me.tlpBottom.Controls.Add(Me.DigitButton1, 0, 0)
		Me.tlpBottom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tlpBottom.Location = New System.Drawing.Point(0, 0)
		Me.tlpBottom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.tlpBottom.Name = "tlpBottom"
		Me.tlpBottom.RowCount = 4
		Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.tlpBottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.tlpBottom.Size = New System.Drawing.Size(197, 183)
		Me.tlpBottom.TabIndex = 1
		'
		'OkButton
		'
		Me.OkButton.BackColor = System.Drawing.Color.White
		Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.OkButton.Dock = System.Windows.Forms.DockStyle.Fill
		Me.OkButton.FlatAppearance.BorderSize = 0
		Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.OkButton.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OkButton.ForeColor = System.Drawing.Color.Green
		Me.OkButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.OkButton.Location = New System.Drawing.Point(134, 140)
		Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.OkButton.Name = "OkButton"
		Me.OkButton.Size = New System.Drawing.Size(59, 38)
		Me.OkButton.TabIndex = 11
		Me.OkButton.Text = "✓"
		Me.OkButton.UseVisualStyleBackColor = False
		'
		'DigitButton0
		'
		Me.DigitButton0.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton0.Location = New System.Drawing.Point(68, 138)
		Me.DigitButton0.Name = "DigitButton0"
		Me.DigitButton0.Size = New System.Drawing.Size(59, 42)
		Me.DigitButton0.TabIndex = 10
		Me.DigitButton0.Text = "0"
		Me.DigitButton0.UseVisualStyleBackColor = True
		'
		'CancelButton
		'
		Me.CancelButton.AutoSize = True
		Me.CancelButton.BackColor = System.Drawing.Color.Transparent
		Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CancelButton.FlatAppearance.BorderSize = 0
		Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CancelButton.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CancelButton.Location = New System.Drawing.Point(3, 138)
		Me.CancelButton.Name = "CancelButton"
		Me.CancelButton.Size = New System.Drawing.Size(59, 42)
		Me.CancelButton.TabIndex = 9
		Me.CancelButton.Text = "🞨"
		Me.CancelButton.UseVisualStyleBackColor = False
		'
		'DigitButton9
		'
		Me.DigitButton9.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton9.Location = New System.Drawing.Point(133, 93)
		Me.DigitButton9.Name = "DigitButton9"
		Me.DigitButton9.Size = New System.Drawing.Size(61, 39)
		Me.DigitButton9.TabIndex = 8
		Me.DigitButton9.Text = "9"
		Me.DigitButton9.UseVisualStyleBackColor = True
		'
		'DigitButton8
		'
		Me.DigitButton8.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton8.Location = New System.Drawing.Point(68, 93)
		Me.DigitButton8.Name = "DigitButton8"
		Me.DigitButton8.Size = New System.Drawing.Size(59, 39)
		Me.DigitButton8.TabIndex = 7
		Me.DigitButton8.Text = "8"
		Me.DigitButton8.UseVisualStyleBackColor = True
		'
		'DigitButton7
		'
		Me.DigitButton7.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton7.Location = New System.Drawing.Point(3, 93)
		Me.DigitButton7.Name = "DigitButton7"
		Me.DigitButton7.Size = New System.Drawing.Size(59, 39)
		Me.DigitButton7.TabIndex = 6
		Me.DigitButton7.Text = "7"
		Me.DigitButton7.UseVisualStyleBackColor = True
		'
		'DigitButton6
		'
		Me.DigitButton6.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton6.Location = New System.Drawing.Point(133, 48)
		Me.DigitButton6.Name = "DigitButton6"
		Me.DigitButton6.Size = New System.Drawing.Size(61, 39)
		Me.DigitButton6.TabIndex = 5
		Me.DigitButton6.Text = "6"
		Me.DigitButton6.UseVisualStyleBackColor = True
		'
		'DigitButton5
		'
		Me.DigitButton5.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton5.Location = New System.Drawing.Point(68, 48)
		Me.DigitButton5.Name = "DigitButton5"
		Me.DigitButton5.Size = New System.Drawing.Size(59, 39)
		Me.DigitButton5.TabIndex = 4
		Me.DigitButton5.Text = "5"
		Me.DigitButton5.UseVisualStyleBackColor = True
		'
		'DigitButton4
		'
		Me.DigitButton4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton4.Location = New System.Drawing.Point(3, 48)
		Me.DigitButton4.Name = "DigitButton4"
		Me.DigitButton4.Size = New System.Drawing.Size(59, 39)
		Me.DigitButton4.TabIndex = 3
		Me.DigitButton4.Text = "4"
		Me.DigitButton4.UseVisualStyleBackColor = True
		'
		'DigitButton3
		'
		Me.DigitButton3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton3.Location = New System.Drawing.Point(133, 3)
		Me.DigitButton3.Name = "DigitButton3"
		Me.DigitButton3.Size = New System.Drawing.Size(61, 39)
		Me.DigitButton3.TabIndex = 2
		Me.DigitButton3.Text = "3"
		Me.DigitButton3.UseVisualStyleBackColor = True
		'
		'DigitButton2
		'
		Me.DigitButton2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton2.Location = New System.Drawing.Point(68, 3)
		Me.DigitButton2.Name = "DigitButton2"
		Me.DigitButton2.Size = New System.Drawing.Size(59, 39)
		Me.DigitButton2.TabIndex = 1
		Me.DigitButton2.Text = "2"
		Me.DigitButton2.UseVisualStyleBackColor = True
		'
		'DigitButton1
		'
		Me.DigitButton1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DigitButton1.Location = New System.Drawing.Point(3, 3)
		Me.DigitButton1.Name = "DigitButton1"
		Me.DigitButton1.Size = New System.Drawing.Size(59, 39)
		Me.DigitButton1.TabIndex = 0
		Me.DigitButton1.Text = "1"
		Me.DigitButton1.UseVisualStyleBackColor = True
		'
		'PinEntryForm
		'
		Me.AcceptButton = Me.OkButton
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		MyBase.CancelButton = Me.CancelButton
		Me.ClientSize = New System.Drawing.Size(197, 227)
		Me.ControlBox = False
		Me.Controls.Add(Me.KeypadPanel)
		Me.Controls.Add(Me.DisplayPanel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "PinEntryForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "PIN"
		Me.DisplayPanel.ResumeLayout(False)
		Me.tlpTop.ResumeLayout(False)
		Me.tlpTop.PerformLayout()
		Me.KeypadPanel.ResumeLayout(False)
		Me.tlpBottom.ResumeLayout(False)
		Me.tlpBottom.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents DisplayPanel As System.Windows.Forms.Panel
	Friend WithEvents KeypadPanel As System.Windows.Forms.Panel
	Friend WithEvents tlpBottom As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents BackspaceButton As System.Windows.Forms.Button
	''' <summary>
	''' PIN
	''' </summary>
	Friend WithEvents PinTextBox As System.Windows.Forms.TextBox
	Friend WithEvents DigitButton0 As System.Windows.Forms.Button
	Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
	Friend WithEvents DigitButton9 As System.Windows.Forms.Button
	Friend WithEvents DigitButton8 As System.Windows.Forms.Button
	Friend WithEvents DigitButton7 As System.Windows.Forms.Button
	Friend WithEvents DigitButton6 As System.Windows.Forms.Button
	Friend WithEvents DigitButton5 As System.Windows.Forms.Button
	Friend WithEvents DigitButton4 As System.Windows.Forms.Button
	Friend WithEvents DigitButton3 As System.Windows.Forms.Button
	Friend WithEvents DigitButton2 As System.Windows.Forms.Button
	Friend WithEvents DigitButton1 As System.Windows.Forms.Button
	Friend WithEvents OkButton As System.Windows.Forms.Button
End Class
