''' <summary>
''' Import of a public key (the "pki pub import" button, MainForm.OnOptionsClick). Its callers only
''' show it as a dialog and read nothing back.
''' </summary>
Public Class KeyImportForm
    Inherits Form
End Class
