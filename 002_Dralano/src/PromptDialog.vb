''' <summary>
''' Declares PromptDialog, with no members of its own here.
''' </summary>
Public Class PromptDialog

End Class
