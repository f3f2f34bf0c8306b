<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatabaseChoiceForm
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
        Me.OpenDatabaseButton = New System.Windows.Forms.Button()
        Me.CreateDatabaseButton = New System.Windows.Forms.Button()
        Me.RestoreCloudButton = New System.Windows.Forms.Button()
        Me.HoverTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'OpenDatabaseButton
        '
        Me.OpenDatabaseButton.Location = New System.Drawing.Point(24, 78)
        Me.OpenDatabaseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OpenDatabaseButton.Name = "OpenDatabaseButton"
        Me.OpenDatabaseButton.Size = New System.Drawing.Size(386, 52)
        Me.OpenDatabaseButton.TabIndex = 1
        Me.OpenDatabaseButton.Text = "Open existing database"
        Me.OpenDatabaseButton.UseVisualStyleBackColor = True
        '
        'CreateDatabaseButton
        '
        Me.CreateDatabaseButton.Location = New System.Drawing.Point(24, 18)
        Me.CreateDatabaseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CreateDatabaseButton.Name = "CreateDatabaseButton"
        Me.CreateDatabaseButton.Size = New System.Drawing.Size(386, 52)
        Me.CreateDatabaseButton.TabIndex = 0
        Me.CreateDatabaseButton.Text = "Create new database"
        Me.CreateDatabaseButton.UseVisualStyleBackColor = True
        '
        'RestoreCloudButton
        '
        Me.RestoreCloudButton.Location = New System.Drawing.Point(24, 138)
        Me.RestoreCloudButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RestoreCloudButton.Name = "RestoreCloudButton"
        Me.RestoreCloudButton.Size = New System.Drawing.Size(386, 52)
        Me.RestoreCloudButton.TabIndex = 2
        Me.RestoreCloudButton.Text = "Restore database from Cloud"
        Me.RestoreCloudButton.UseVisualStyleBackColor = True
        '
        'DatabaseChoiceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(438, 221)
        Me.Controls.Add(Me.RestoreCloudButton)
        Me.Controls.Add(Me.CreateDatabaseButton)
        Me.Controls.Add(Me.OpenDatabaseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DatabaseChoiceForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = AppConfig.AppTitle
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenDatabaseButton As Button
    Friend WithEvents CreateDatabaseButton As Button
    Friend WithEvents RestoreCloudButton As Button
    Friend WithEvents HoverTips As ToolTip
End Class
