<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.PageBrowser = New HtmlBrowser()
        Me.ButtonToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.FooterPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.NextButton)
        Me.FooterPanel.Controls.Add(Me.CancelButton)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPanel.Location = New System.Drawing.Point(0, 396)
        Me.FooterPanel.Name = "FooterPanel"
        Me.FooterPanel.Size = New System.Drawing.Size(800, 54)
        Me.FooterPanel.TabIndex = 1
        '
        'NextButton
        '
        Me.NextButton.BackColor = System.Drawing.Color.Transparent
        Me.NextButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.NextButton.FlatAppearance.BorderSize = 0
        Me.NextButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NextButton.Font = New System.Drawing.Font("Arial", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.ForeColor = System.Drawing.Color.ForestGreen
        Me.NextButton.Location = New System.Drawing.Point(677, 0)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(123, 54)
        Me.NextButton.TabIndex = 23
        Me.NextButton.Text = "🢥"
        Me.NextButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.AutoSize = True
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(69, 54)
        Me.CancelButton.TabIndex = 22
        Me.CancelButton.Text = "🞨"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'PageBrowser
        '
        Me.PageBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageBrowser.Location = New System.Drawing.Point(0, 0)
        Me.PageBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.PageBrowser.Name = "PageBrowser"
        Me.PageBrowser.Size = New System.Drawing.Size(800, 396)
        Me.PageBrowser.TabIndex = 2
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.PageBrowser)
        Me.Controls.Add(Me.FooterPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LicenseForm"
        Me.Text = "Dralano®"
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FooterPanel As Panel
    Friend WithEvents PageBrowser As HtmlBrowser
    Public WithEvents CancelButton As Button
    Friend WithEvents NextButton As Button
    Friend WithEvents ButtonToolTips As ToolTip
End Class
