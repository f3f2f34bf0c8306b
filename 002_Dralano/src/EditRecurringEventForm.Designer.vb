<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditRecurringEventForm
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
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OnlyThisEventButton = New System.Windows.Forms.Button()
        Me.FollowingEventsButton = New System.Windows.Forms.Button()
        Me.AllEventsButton = New System.Windows.Forms.Button()
        Me.labEditThis = New System.Windows.Forms.Label()
        Me.labEditFollowing = New System.Windows.Forms.Label()
        Me.labEditAll = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HoverTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.AutoSize = True
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(428, 11)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(52, 46)
        Me.CancelButton.TabIndex = 13
        Me.CancelButton.Text = "🞨"
        Me.HoverTips.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OnlyThisEventButton
        '
        Me.OnlyThisEventButton.Location = New System.Drawing.Point(52, 81)
        Me.OnlyThisEventButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OnlyThisEventButton.Name = "OnlyThisEventButton"
        Me.OnlyThisEventButton.Size = New System.Drawing.Size(379, 44)
        Me.OnlyThisEventButton.TabIndex = 17
        Me.OnlyThisEventButton.Text = "Only this event"
        Me.HoverTips.SetToolTip(Me.OnlyThisEventButton, "All other events in the series will remain the same.")
        Me.OnlyThisEventButton.UseVisualStyleBackColor = True
        '
        'FollowingEventsButton
        '
        Me.FollowingEventsButton.Location = New System.Drawing.Point(52, 135)
        Me.FollowingEventsButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FollowingEventsButton.Name = "FollowingEventsButton"
        Me.FollowingEventsButton.Size = New System.Drawing.Size(379, 44)
        Me.FollowingEventsButton.TabIndex = 18
        Me.FollowingEventsButton.Text = "Following events"
        Me.HoverTips.SetToolTip(Me.FollowingEventsButton, "This and all the following events will be changed")
        Me.FollowingEventsButton.UseVisualStyleBackColor = True
        '
        'AllEventsButton
        '
        Me.AllEventsButton.Location = New System.Drawing.Point(52, 186)
        Me.AllEventsButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AllEventsButton.Name = "AllEventsButton"
        Me.AllEventsButton.Size = New System.Drawing.Size(379, 44)
        Me.AllEventsButton.TabIndex = 19
        Me.AllEventsButton.Text = "Alls events"
        Me.HoverTips.SetToolTip(Me.AllEventsButton, "All events in the series will be changed.")
        Me.AllEventsButton.UseVisualStyleBackColor = True
        '
        'labEditThis
        '
        Me.labEditThis.AutoSize = True
        Me.labEditThis.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEditThis.Location = New System.Drawing.Point(260, 95)
        Me.labEditThis.Name = "labEditThis"
        Me.labEditThis.Size = New System.Drawing.Size(0, 18)
        Me.labEditThis.TabIndex = 20
        Me.HoverTips.SetToolTip(Me.labEditThis, "All other events in the series will remain the same.")
        '
        'labEditFollowing
        '
        Me.labEditFollowing.AutoSize = True
        Me.labEditFollowing.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEditFollowing.Location = New System.Drawing.Point(260, 145)
        Me.labEditFollowing.Name = "labEditFollowing"
        Me.labEditFollowing.Size = New System.Drawing.Size(0, 18)
        Me.labEditFollowing.TabIndex = 21
        Me.HoverTips.SetToolTip(Me.labEditFollowing, "This and all the following events will be changed")
        '
        'labEditAll
        '
        Me.labEditAll.AutoSize = True
        Me.labEditAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEditAll.Location = New System.Drawing.Point(260, 196)
        Me.labEditAll.Name = "labEditAll"
        Me.labEditAll.Size = New System.Drawing.Size(0, 18)
        Me.labEditAll.TabIndex = 22
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(83, 26)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(219, 25)
        Me.TitleLabel.TabIndex = 23
        Me.TitleLabel.Text = "Edit recurring event"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EditRecurringEventForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(489, 263)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.labEditAll)
        Me.Controls.Add(Me.labEditFollowing)
        Me.Controls.Add(Me.labEditThis)
        Me.Controls.Add(Me.AllEventsButton)
        Me.Controls.Add(Me.FollowingEventsButton)
        Me.Controls.Add(Me.OnlyThisEventButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "EditRecurringEventForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Recurring Event"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public Shadows WithEvents CancelButton As Button
    Friend WithEvents OnlyThisEventButton As Button
    Friend WithEvents FollowingEventsButton As Button
    Friend WithEvents AllEventsButton As Button
    Friend WithEvents labEditThis As Label
    Friend WithEvents labEditFollowing As Label
    Friend WithEvents labEditAll As Label
    Friend WithEvents TitleLabel As Label
    Friend WithEvents HoverTips As ToolTip
End Class
