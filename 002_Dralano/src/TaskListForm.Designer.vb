<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskListForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskListForm))
        Me.TopPanel = New System.Windows.Forms.Panel
        Me.tlpTop = New System.Windows.Forms.TableLayoutPanel
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.ShowCompletedCheck = New System.Windows.Forms.CheckBox
        Me.AddButton = New System.Windows.Forms.Button
        Me.EditButton = New System.Windows.Forms.Button
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.TaskList = New ListViewEx
        Me.TaskHeader = New System.Windows.Forms.ColumnHeader
        Me.DueDateHeader = New System.Windows.Forms.ColumnHeader
        Me.PriorityHeader = New System.Windows.Forms.ColumnHeader
        Me.PrivateHeader = New System.Windows.Forms.ColumnHeader
        Me.NoteHeader = New System.Windows.Forms.ColumnHeader
        Me.CategoryHeader = New System.Windows.Forms.ColumnHeader
        Me.ExecDateHeader = New System.Windows.Forms.ColumnHeader
        Me.kSort = New System.Windows.Forms.ColumnHeader
        Me.kDateDue = New System.Windows.Forms.ColumnHeader
        Me.kDateExec = New System.Windows.Forms.ColumnHeader
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TopPanel.SuspendLayout()
        Me.tlpTop.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.tlpTop)
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(1188, 51)
        Me.TopPanel.TabIndex = 0
        '
        'tlpTop
        '
        Me.tlpTop.ColumnCount = 5
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tlpTop.Controls.Add(Me.DeleteButton, 0, 0)
        Me.tlpTop.Controls.Add(Me.ShowCompletedCheck, 0, 0)
        Me.tlpTop.Controls.Add(Me.AddButton, 4, 0)
        Me.tlpTop.Controls.Add(Me.EditButton, 3, 0)
        Me.tlpTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTop.Location = New System.Drawing.Point(0, 0)
        Me.tlpTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tlpTop.Name = "tlpTop"
        Me.tlpTop.RowCount = 1
        Me.tlpTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpTop.Size = New System.Drawing.Size(1188, 51)
        Me.tlpTop.TabIndex = 2
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = My.Resources.Resources.garbage20
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DeleteButton.Location = New System.Drawing.Point(508, 9)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(32, 32)
        Me.DeleteButton.TabIndex = 6
        Me.DeleteButton.Tag = ""
        Me.ToolTips.SetToolTip(Me.DeleteButton, "Delete")
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'ShowCompletedCheck
        '
        Me.ShowCompletedCheck.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ShowCompletedCheck.AutoSize = True
        Me.ShowCompletedCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ShowCompletedCheck.Location = New System.Drawing.Point(11, 13)
        Me.ShowCompletedCheck.Margin = New System.Windows.Forms.Padding(11, 4, 3, 4)
        Me.ShowCompletedCheck.Name = "ShowCompletedCheck"
        Me.ShowCompletedCheck.Size = New System.Drawing.Size(195, 24)
        Me.ShowCompletedCheck.TabIndex = 1
        Me.ShowCompletedCheck.Text = "Show completed items"
        Me.ShowCompletedCheck.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = My.Resources.Resources.add32
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Location = New System.Drawing.Point(1147, 9)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(32, 32)
        Me.AddButton.TabIndex = 8
        Me.ToolTips.SetToolTip(Me.AddButton, "Add new...")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'EditButton
        '
        Me.EditButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImage = My.Resources.Resources.edit20
        Me.EditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditButton.Location = New System.Drawing.Point(1077, 9)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditButton.Size = New System.Drawing.Size(32, 32)
        Me.EditButton.TabIndex = 7
        Me.EditButton.Tag = ""
        Me.ToolTips.SetToolTip(Me.EditButton, "Edit...")
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.TaskList)
        Me.ContentPanel.Controls.Add(Me.TopPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(1188, 720)
        Me.ContentPanel.TabIndex = 1
        '
        'TaskList
        '
        Me.TaskList.CheckBoxes = True
        Me.TaskList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TaskHeader, Me.DueDateHeader, Me.PriorityHeader, Me.PrivateHeader, Me.NoteHeader, Me.CategoryHeader, Me.ExecDateHeader, Me.kSort, Me.kDateDue, Me.kDateExec})
        Me.TaskList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskList.FullRowSelect = True
        Me.TaskList.GridLines = True
        Me.TaskList.HideSelection = False
        Me.TaskList.Location = New System.Drawing.Point(0, 51)
        Me.TaskList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TaskList.MultiSelect = False
        Me.TaskList.Name = "TaskList"
        Me.TaskList.OwnerDraw = True
        Me.TaskList.Size = New System.Drawing.Size(1188, 669)
        Me.TaskList.SmallImageList = Me.IconList
        Me.TaskList.TabIndex = 1
        Me.TaskList.UseCompatibleStateImageBehavior = False
        Me.TaskList.View = System.Windows.Forms.View.Details
        '
        'TaskHeader
        '
        Me.TaskHeader.Text = "TASK"
        Me.TaskHeader.Width = 360
        '
        'DueDateHeader
        '
        Me.DueDateHeader.Text = "DUE DATE"
        Me.DueDateHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DueDateHeader.Width = 120
        '
        'PriorityHeader
        '
        Me.PriorityHeader.Text = "PRIORITY"
        Me.PriorityHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PriorityHeader.Width = 80
        '
        'PrivateHeader
        '
        Me.PrivateHeader.Text = "PRIVATE"
        Me.PrivateHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PrivateHeader.Width = 72
        '
        'NoteHeader
        '
        Me.NoteHeader.Text = "NOTE"
        Me.NoteHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CategoryHeader
        '
        Me.CategoryHeader.Text = "CATEGORY"
        Me.CategoryHeader.Width = 210
        '
        'ExecDateHeader
        '
        Me.ExecDateHeader.Text = "EXEC DATE"
        Me.ExecDateHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ExecDateHeader.Width = 120
        '
        'kSort
        '
        Me.kSort.Text = ""
        Me.kSort.Width = 0
        '
        'kDateDue
        '
        Me.kDateDue.Text = ""
        Me.kDateDue.Width = 0
        '
        'kDateExec
        '
        Me.kDateExec.Text = ""
        Me.kDateExec.Width = 0
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("c1844.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "lightning")
        Me.IconList.Images.SetKeyName(1, "redclock")
        Me.IconList.Images.SetKeyName(2, "alarmclock26_red")
        '
        'TaskListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1188, 720)
        Me.Controls.Add(Me.ContentPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(1188, 720)
        Me.Name = "TaskListForm"
        Me.Tag = "TASKS"
        Me.TopPanel.ResumeLayout(False)
        Me.tlpTop.ResumeLayout(False)
        Me.tlpTop.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents tlpTop As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ShowCompletedCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents TaskList As ListViewEx
    Friend WithEvents DueDateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PriorityHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PrivateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NoteHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CategoryHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExecDateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents kSort As System.Windows.Forms.ColumnHeader
    Friend WithEvents kDateDue As System.Windows.Forms.ColumnHeader
    Friend WithEvents kDateExec As System.Windows.Forms.ColumnHeader
    Public WithEvents TaskHeader As System.Windows.Forms.ColumnHeader
    Public WithEvents DeleteButton As System.Windows.Forms.Button
    Public WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Public WithEvents AddButton As System.Windows.Forms.Button
End Class
