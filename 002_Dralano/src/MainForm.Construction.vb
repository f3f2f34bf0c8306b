' Holds form-wide state fields and fixed-size byte buffers, and provides construction and
' disposal: the constructor calls InitializeComponent, and Dispose releases the components
' container before the base form cleanup.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Common "
    Public ActiveFormCode As Byte = 0
    Public Progress As Integer = 0
    Public CurrentKeyHash As String = ""

    Private IsLoadingCategories As Boolean = False
    Private _isDirty As Boolean = False
    Private _retryCount As Integer = 0

    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so these buffers hold 32, 32, 12 and 18 bytes.
    ''' </summary>
    Private _bufferOne() As Byte = New Byte(31) {}
    Private _bufferTwo() As Byte = New Byte(31) {}
    Private _bufferThree() As Byte = New Byte(11) {}
    Private _bufferFour() As Byte = New Byte(17) {}
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base cleanup still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
