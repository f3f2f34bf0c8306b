<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AuthForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates every control declared below. Until it returns, those
    ''' WithEvents fields are Nothing, so no handler or field initializer may touch them
    ''' earlier.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed
            ' objects must not be touched. Only the explicit Dispose path releases components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ConnectButton As Button
    Friend WithEvents DisconnectButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents DeleteButton2 As Button
    Friend WithEvents RefreshButton As Button
    Friend WithEvents ImportButton2 As Button
    Friend WithEvents ExportButton2 As Button
    Friend WithEvents BrowseButton As Button
    Friend WithEvents AddButton2 As Button
    Friend WithEvents RemoveButton As Button
    Friend WithEvents ApplyButton As Button
    Friend WithEvents ResetButton2 As Button
    Friend WithEvents UpButton As Button
    Friend WithEvents DownButton As Button
    Friend WithEvents FirstButton As Button
    Friend WithEvents LastButton As Button
    Friend WithEvents EditButton As Button
    Friend WithEvents CopyButton As Button
    Friend WithEvents PasteButton As Button
    Friend WithEvents ShowPasswordButton As Button
    Friend WithEvents HidePasswordButton As Button
    Friend WithEvents TestButton As Button
    Friend WithEvents NextButton As Button
    Friend WithEvents PreviousButton As Button
    Friend WithEvents OpenButton As Button
    Friend WithEvents CloseButton As Button
    Friend WithEvents ScanButton As Button
    Friend WithEvents ClearButton As Button
    Friend WithEvents CategoryComboBox As ComboBox
    Friend WithEvents LookupComboBox As ComboBox
    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents GeneralTabPage As TabPage
    Friend WithEvents SecurityTabPage As TabPage
    Friend WithEvents ActiveSection As FileManagerPanel
    Friend WithEvents panAuth As Panel
    Friend WithEvents StatusLabel As Label
    Friend WithEvents ProfileSetting As SensitivityPicker

#Region "Declarations"

#Region "Types"

    Private _activeEditor As TextBox

#End Region

#Region "Globals"

    Public CategoryId As Integer = 0
    Private Const SlotIndex As Byte = 16
    Public _originalSnapshot As String = ""

#End Region

#Region "Events"

    Private _isBusy As Boolean = False
    Private _isLocked As Boolean = False
    ''' <summary>
    ''' The row id of the entry being edited, 0 while a new one is; _entryId is the row id of the
    ''' entry shown.
    ''' </summary>
    Private _editedEntryId As ULong = 0
    Private _entryId As ULong = 0

#End Region

#Region "Logic"

    Dim _rowHeight As Single = 28.0F
#End Region

#Region "Graphics"

    ''' <summary>
    ''' 84 is three times the 28-point single row height, so a multiline row takes three rows.
    ''' </summary>
    Dim _multilineRowHeight As Single = 84.0F
    Dim _groupId As Integer
    ''' <summary>
    ''' VB array bounds give the upper index, not the length. 0 To 10 - 1 means indices 0
    ''' through 9, ten slots, and index 10 throws IndexOutOfRangeException.
    ''' </summary>
    Dim _entryNames As String() = New String(0 To 10 - 1) {}
    Dim _entryCounts As Integer() = New Integer(0 To 10 - 1) {}

#End Region

    Dim _isArchiveView As Boolean = False

    ''' <summary>
    ''' This is a field initializer, so it runs once before the constructor body. Later changes
    ''' to the setting at SlotIndex are not seen. Values 0 and 1 both leave editing off.
    ''' </summary>
    Dim _canEdit As Boolean = (AppSettings.FeatureRights(SlotIndex) > 1)

#Region "Panel 2"
    Dim _pageData As CipherHelper.SessionOptions

    'Panel 2
    Private _firstGroupNames As List(Of String) = New List(Of String)(New String() {"FilterBox", "CountTextBox", "WidthTextBox", "HeightTextBox", "OffsetTextBox", "PrefixTextBox", "SuffixTextBox", "NoteTextBox", "LabelTextBox", "TagTextBox"})
    ''' <summary>
    ''' Each of these name lists holds exactly ten entries, indices 0 to 9, the same count as
    ''' _entryNames and _entryCounts.
    ''' </summary>
    Private _keyControlNames As List(Of String) = New List(Of String)(New String() {"KeyFileTextBox", "InputTextBox", "OutputTextBox", "IterationsTextBox", "SaltTextBox", "KeyTextBox", "PasswordTextBox", "UserTextBox", "PathTextBox", "SearchTextBox"})
    Private _clearButtonNames As List(Of String) = New List(Of String)(New String() {"ConnectButton", "DisconnectButton", "SaveButton", "DeleteButton2", "RefreshButton", "ImportButton2", "ExportButton2", "BrowseButton", "AddButton2", "RemoveButton"})
    Private _moveUpButtonNames As List(Of String) = New List(Of String)(New String() {"c3454", "ApplyButton", "UpButton", "FirstButton", "EditButton", "PasteButton", "HidePasswordButton", "NextButton", "OpenButton", "ScanButton"})
    Private _moveDownButtonNames As List(Of String) = New List(Of String)(New String() {"ClearButton", "ResetButton2", "DownButton", "LastButton", "CopyButton", "ShowPasswordButton", "TestButton", "PreviousButton", "CloseButton", "c1534"})

#End Region

#End Region
    Private _baseCaption As String = ""

End Class
