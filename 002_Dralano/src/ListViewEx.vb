Imports System.Windows.Forms
Imports System
Imports Microsoft.VisualBasic

''' <summary>
''' Extended ListView
''' </summary>
Public Class ListViewEx
	Inherits ListView

    ''' <summary>
    ''' Win32 codes for the left and right double-click messages.
    ''' </summary>
    Private Const WM_LBUTTONDBLCLK As Integer = &H203
    Private Const WM_RBUTTONDBLCLK As Integer = &H206

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'This function is a window procedure for the control.
        'It processes messages before passing them on to the base
        'window procedure.

        'A double-click with either the left or the right mouse button
        'raises the DoubleClick event.

        If (m.Msg = WM_RBUTTONDBLCLK) Then
            MyBase.OnDoubleClick(EventArgs.Empty)
        End If

        ' Every message still reaches the base procedure, so the list keeps its own handling.
        MyBase.WndProc(m)
    End Sub
End Class
