' Windows Forms budget window state: paging, filter text, amounts by name, entries, and a map from
' numeric ids to control-name strings, with the designer's component container released on
' disposal.
Partial Public Class BudgetForm
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Private _groupCode As Byte = 17
    ''' <summary>
    ''' Date drops the time, so this holds today's date at midnight, taken when the form instance is
    ''' built.
    ''' </summary>
    Private _lastRunTime As Date = Now.Date

    Public SelectedRecordId As ULong = 0
    Private _budgetId As Integer = 9999

    Private _isLoading As Boolean = False
    Private _isCompactMode As Boolean = False

    Private _currentPage As Integer = 1
    Public _currentUserId As Integer = 1

    ''' <summary>
    ''' Field initializers run before InitializeComponent in the constructor, so AppConfig and
    ''' AppSettings must already be usable when the form is created.
    ''' </summary>
    Private _headerText As String = AppConfig.GetConstantText(309)
    Private _categoryFilter As String = " "
    Private _currentFilter As String = AppSettings.Values(39)

    Private _amountsByName As New Dictionary(Of String, Decimal)
    Private _entries As New List(Of String)

    Private _isEnabled As Boolean = True
    Private _lastMessage As String = ""
    Private _byteOffset As ULong = 0

    ''' <summary>
    ''' Keys are not contiguous; an id such as 14 has no entry.
    ''' </summary>
    Private _labelsById As New Dictionary(Of Integer, String) From {{1, "optP1"}, {2, "optP2"}, {3, "optP3"}, {4, "optP4"}, {5, "optP5"}, {6, "optP6"}, {7, "optP7"}, {8, "optP8"}, {9, "optP9"}, {10, "optP10"}, {11, "optP11"}, {12, "optP12"}, {31, "optP31"}, {32, "optP32"}, {33, "optP33"}, {34, "optP34"}, {61, "c3397"}, {62, "c0676"}, {66, "c1942"}, {69, "c3505"}, {0, "optP0"}, {13, "c1811"}, {77, "c2795"}, {99, "c2195"}}
    ''' <summary>
    ''' Evaluated once per instance: a right of 2 gives True, 1 gives False.
    ''' </summary>
    Private _hasMultipleLevels As Boolean = AppSettings.FeatureRights(17) > 1

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, managed components are left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
