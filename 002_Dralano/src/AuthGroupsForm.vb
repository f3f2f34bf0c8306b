' Declares a Windows Forms form that holds its buttons, panels, list view, labels, text box, image
' list and grid columns, plus private state fields. The constructor builds the controls, and
' Dispose releases the component container before handing off to the base form. The WithEvents
' declarations let Handles clauses attach event handlers to these controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AuthGroupsForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, and managed objects must
            ' not be touched then. The container is Nothing when the form owns no container-held
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets Form release its own handle and resources on either
            ' path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents panAddTop2 As System.Windows.Forms.Panel
    Friend WithEvents DragHandlePanel As System.Windows.Forms.Panel
    Friend WithEvents CancelButton2 As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Shadows is needed because Form already has a CancelButton property. Inside this class,
    ''' Me.CancelButton resolves to this Button field, not to the form's cancel-button setting.
    ''' </summary>
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents EntryList As System.Windows.Forms.ListView
    Friend WithEvents colItem2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ValueLabel2 As System.Windows.Forms.Label
    Friend WithEvents ValueLabel1 As System.Windows.Forms.Label
    Friend WithEvents HiddenLabel2 As System.Windows.Forms.Label
    Friend WithEvents HiddenLabel1 As System.Windows.Forms.Label
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton2 As System.Windows.Forms.Button
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents colN As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn3 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn4 As DataGridViewCheckBoxColumn

    Dim _isLoaded As Boolean = False
    Dim _passwordState As Integer = 0
    Dim _groupListText As String = ""
    Dim _databaseId As ULong = 0
    Dim _databaseCreated As Long = 0
    Dim _groupListId As ULong = 0
    Dim _roleId As ULong = 0
    ''' <summary>Row id (a) of the heirs' p=2 row; the Users tab keeps its own selection in _roleId.</summary>
    Dim _guardianId As ULong = 0
    Dim _roleGroup As Integer = 0
    Dim _roleFlags As Integer = 0
    Dim _roleName As String = ""
    Dim _roleRecord As String = ""
    Dim _outputName As String = ""
    ''' <summary>
    ''' Starts at -1, a value that no zero-based row index can take.
    ''' </summary>
    Dim _currentRow As Integer = -1
    ''' <summary>
    ''' Left as the structure default, with Key 0 and Value Nothing, until something assigns it.
    ''' </summary>
    Dim _listEntry As KeyValuePair(Of Integer, String)
    Dim _selectedRows As New List(Of Integer)
    Dim _entriesById As New Dictionary(Of Integer, String)
    Dim _keyBytes() As Byte = Nothing
    Dim _isDirty As Boolean = False
    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned, and any lookup before that throws
    ''' NullReferenceException.
    ''' </summary>
    Dim _settingValues As Dictionary(Of String, String)
    Dim _autoSave As Boolean = True
    Dim _isRunning As Boolean = False
    Dim _lastError As String = ""
    Dim _currentKind As Integer = 0
    Dim _lastIndex As Integer = -1
    Dim _usedKinds As New List(Of Integer)
    Dim _hashText As String = ""
    Dim _originalName As String = ""
    Dim _isEncrypting As Boolean = False
    Dim _isCancelled As Boolean = False
    Dim _canEdit As Boolean = True
    Dim _hasSpecialEntry As Boolean = False
    Dim _addingNew As Boolean = False
    Dim _isClosing As Boolean = False
    Dim _lastMousePoint As Point

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because the WithEvents fields
    ''' stay Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
