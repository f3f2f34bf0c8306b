' Declares, as one part of the partial MainForm class, the form's menu items, toolbar buttons,
' timers, a status label, a language combo box and a background worker. It also declares a few
' private state fields and a native SendMessage import. Nothing in this part assigns the control
' fields, so each stays Nothing until other code sets it. The Imports line brings DllImport and
' CharSet into scope for the native declaration below.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods subscribe with a Handles clause. In VB, reassigning one of these
    ''' fields moves those handlers from the old object to the new one, so replacing a control at
    ''' run time keeps its handlers attached.
    ''' </summary>
    Friend WithEvents mnuContacts_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendMailMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindContactMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseContactsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentFilesMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteEntryMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers may touch controls
    ''' directly. This timer and the three further timers below are separate objects, each with its
    ''' own interval and enabled state.
    ''' </summary>
    Friend WithEvents DelayTimer As System.Windows.Forms.Timer
    Friend WithEvents tsblExplode As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullScreenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PreviousToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshTimer2 As System.Windows.Forms.Timer
    Friend WithEvents FeatureToolButton70 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackupMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeatureMenuItem70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeatureToolButton30 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' BackgroundWorker runs DoWork on a pool thread, so DoWork must not touch this form's
    ''' controls. It raises ProgressChanged and RunWorkerCompleted on the creating thread when that
    ''' thread has a synchronization context, such as the form's.
    ''' </summary>
    Friend WithEvents BackgroundLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents LanguageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThemeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShortcutsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeatureMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AdminMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents mnuTools_Language As ToolStripMenuItem
    Friend WithEvents LanguageComboBox As ToolStripComboBox

    ''' <summary>
    ''' This field is Public, unlike the other state fields, so code outside the class can read or
    ''' set it. Like any Boolean, it starts as False.
    ''' </summary>
    Public _isSyncing As Boolean

    ''' <summary>
    ''' This field stays Nothing until assigned, as does the string field below it.
    ''' </summary>
    Private BaseTitle As String

    Private _languageCode As String

    ''' <summary>
    ''' This field starts at 0. Under VB's default checked arithmetic, incrementing past
    ''' Integer.MaxValue throws OverflowException instead of wrapping.
    ''' </summary>
    Private _syncCounter As Integer

    ''' <summary>
    ''' This is the Win32 WM_SETREDRAW message number. Sending it with wParam 0 stops a window
    ''' repainting, and sending it with wParam 1 resumes painting, so a batch of control updates can
    ''' be drawn once. Redraw must be switched back on and the window invalidated, or the window
    ''' stays unpainted.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = 11
    ''' <summary>
    ''' This binds to user32 SendMessage. CharSet.Auto picks the wide-character entry point on
    ''' current Windows, and SetLastError keeps the error code for Marshal.GetLastWin32Error. The
    ''' IntPtr parameters match pointer size in both 32-bit and 64-bit processes.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Point is a structure, so this field starts as (0, 0) rather than Nothing until it is
    ''' assigned.
    ''' </summary>
    Private _lastMouseLocation As System.Drawing.Point
End Class
