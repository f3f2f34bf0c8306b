''' <summary>A task as TaskEditForm stores it in its encrypted field list.</summary>
Public NotInheritable Class TaskRecord
    Private Sub New()
    End Sub

    ''' <summary>Field indexes: the owner tag, the sensitivity level, the title (3 is the note).</summary>
    Public Enum enTaskItems
        pr = 0
        p = 1
        Name = 2
    End Enum
End Class
