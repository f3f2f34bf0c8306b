<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiaryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiaryForm))
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.TodayButton = New System.Windows.Forms.Button()
        Me.MonthSelectorLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.YearCombo = New System.Windows.Forms.ComboBox()
        Me.MonthCombo = New System.Windows.Forms.ComboBox()
        Me.panRight = New System.Windows.Forms.Panel()
        Me.EntryViewLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.DateTextBox = New System.Windows.Forms.TextBox()
        Me.EntryBrowser = New HtmlBrowser()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.tlpHeaderButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ViewTabs = New System.Windows.Forms.TabControl()
        Me.CalendarTab = New System.Windows.Forms.TabPage()
        Me.FilesTab = New System.Windows.Forms.TabPage()
        Me.AttachmentPanel = New FileManagerPanel()
        Me.SidePanel.SuspendLayout()
        Me.MonthSelectorLayout.SuspendLayout()
        Me.panRight.SuspendLayout()
        Me.EntryViewLayout.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.tlpHeaderButtons.SuspendLayout()
        Me.ViewTabs.SuspendLayout()
        Me.CalendarTab.SuspendLayout()
        Me.FilesTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.TodayButton)
        Me.SidePanel.Controls.Add(Me.MonthSelectorLayout)
        resources.ApplyResources(Me.SidePanel, "c0112")
        Me.SidePanel.Name = "c0112"
        '
        'TodayButton
        '
        resources.ApplyResources(Me.TodayButton, "c2005")
        Me.TodayButton.Name = "c2005"
        Me.TodayButton.UseVisualStyleBackColor = True
        '
        'MonthSelectorLayout
        '
        resources.ApplyResources(Me.MonthSelectorLayout, "c0408")
        Me.MonthSelectorLayout.Controls.Add(Me.YearCombo, 1, 0)
        Me.MonthSelectorLayout.Controls.Add(Me.MonthCombo, 0, 0)
        Me.MonthSelectorLayout.Name = "c0408"
        '
        'YearCombo
        '
        resources.ApplyResources(Me.YearCombo, "c3024")
        Me.YearCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YearCombo.FormattingEnabled = True
        Me.YearCombo.Name = "c3024"
        '
        'MonthCombo
        '
        resources.ApplyResources(Me.MonthCombo, "c3181")
        Me.MonthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonthCombo.FormattingEnabled = True
        Me.MonthCombo.Name = "c3181"
        '
        'panRight
        '
        Me.panRight.Controls.Add(Me.EntryViewLayout)
        Me.panRight.Controls.Add(Me.HeaderPanel)
        resources.ApplyResources(Me.panRight, "panRight")
        Me.panRight.Name = "panRight"
        '
        'EntryViewLayout
        '
        Me.EntryViewLayout.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.EntryViewLayout, "c0998")
        Me.EntryViewLayout.Controls.Add(Me.DateTextBox, 1, 1)
        Me.EntryViewLayout.Controls.Add(Me.EntryBrowser, 1, 2)
        Me.EntryViewLayout.Name = "c0998"
        '
        'DateTextBox
        '
        Me.DateTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.DateTextBox, "c2695")
        Me.DateTextBox.Name = "c2695"
        '
        'EntryBrowser
        '
        resources.ApplyResources(Me.EntryBrowser, "c0662")
        Me.EntryBrowser.Name = "c0662"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.tlpHeaderButtons)
        resources.ApplyResources(Me.HeaderPanel, "c4242")
        Me.HeaderPanel.Name = "c4242"
        '
        'tlpHeaderButtons
        '
        resources.ApplyResources(Me.tlpHeaderButtons, "tlpHeaderButtons")
        Me.tlpHeaderButtons.Controls.Add(Me.AddButton, 0, 0)
        Me.tlpHeaderButtons.Controls.Add(Me.EditButton, 0, 0)
        Me.tlpHeaderButtons.Controls.Add(Me.DeleteButton, 0, 0)
        Me.tlpHeaderButtons.Name = "tlpHeaderButtons"
        '
        'AddButton
        '
        resources.ApplyResources(Me.AddButton, "c0404")
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = My.Resources.Resources.add32
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Name = "c0404"
        Me.AddButton.Tag = "btn_new"
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'EditButton
        '
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImage = My.Resources.Resources.edit20
        resources.ApplyResources(Me.EditButton, "c3220")
        Me.EditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditButton.Name = "c3220"
        Me.EditButton.Tag = ""
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = My.Resources.Resources.garbage20
        resources.ApplyResources(Me.DeleteButton, "c3865")
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Name = "c3865"
        Me.DeleteButton.Tag = ""
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'ViewTabs
        '
        Me.ViewTabs.Controls.Add(Me.CalendarTab)
        Me.ViewTabs.Controls.Add(Me.FilesTab)
        resources.ApplyResources(Me.ViewTabs, "c2663")
        Me.ViewTabs.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.ViewTabs.Name = "c2663"
        Me.ViewTabs.SelectedIndex = 0
        '
        'CalendarTab
        '
        Me.CalendarTab.Controls.Add(Me.panRight)
        resources.ApplyResources(Me.CalendarTab, "c2076")
        Me.CalendarTab.Name = "c2076"
        Me.CalendarTab.UseVisualStyleBackColor = True
        '
        'FilesTab
        '
        Me.FilesTab.Controls.Add(Me.AttachmentPanel)
        resources.ApplyResources(Me.FilesTab, "c0852")
        Me.FilesTab.Name = "c0852"
        Me.FilesTab.UseVisualStyleBackColor = True
        '
        'AttachmentPanel
        '
        resources.ApplyResources(Me.AttachmentPanel, "c0847")
        Me.AttachmentPanel.Name = "c0847"
        '
        'DiaryForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.ViewTabs)
        Me.Controls.Add(Me.SidePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "DiaryForm"
        Me.Tag = "DIARY"
        Me.SidePanel.ResumeLayout(False)
        Me.MonthSelectorLayout.ResumeLayout(False)
        Me.panRight.ResumeLayout(False)
        Me.EntryViewLayout.ResumeLayout(False)
        Me.EntryViewLayout.PerformLayout()
        Me.HeaderPanel.ResumeLayout(False)
        Me.tlpHeaderButtons.ResumeLayout(False)
        Me.tlpHeaderButtons.PerformLayout()
        Me.ViewTabs.ResumeLayout(False)
        Me.CalendarTab.ResumeLayout(False)
        Me.FilesTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SidePanel As Panel
    Friend WithEvents MonthSelectorLayout As TableLayoutPanel
    Friend WithEvents YearCombo As ComboBox
    Friend WithEvents MonthCombo As ComboBox
    Friend WithEvents TodayButton As Button
    Friend WithEvents panRight As Panel
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents EntryViewLayout As TableLayoutPanel
    Friend WithEvents DateTextBox As TextBox
    Friend WithEvents EntryBrowser As HtmlBrowser
    Friend WithEvents tlpHeaderButtons As TableLayoutPanel
    Public WithEvents DeleteButton As Button
    Public WithEvents EditButton As Button
    Public WithEvents AddButton As Button
    Friend WithEvents ToolTips As ToolTip
    Friend WithEvents ViewTabs As TabControl
    Friend WithEvents CalendarTab As TabPage
    Friend WithEvents FilesTab As TabPage
    Friend WithEvents AttachmentPanel As FileManagerPanel
End Class
