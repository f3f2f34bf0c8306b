''' <summary>Holds the action codes the views' command methods take.</summary>
Public NotInheritable Class gn
    Private Sub New()
    End Sub

    ''' <summary>Codes as the main window's menus pass them (TaskListForm.ExecuteCommand): delete the selected task, the completed ones, all of the list.</summary>
    Public Enum enAkcije
        Undefined = 0
        Add = 1
        Edit = 2
        View = 3
        Delete = 5
        DeleteList = 6
        DeleteGroup = 7
    End Enum
End Class
