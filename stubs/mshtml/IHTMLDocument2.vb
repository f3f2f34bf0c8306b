' Stand-in for the mshtml COM interop assembly, which cannot be had here (no COM under Mono): only
' the interface and the members the organiser's forms call on a browser's DomDocument, written
' from those calls. HtmlBrowser.Page implements it.
Namespace mshtml

    Public Interface IHTMLDocument2
        ' "On" makes the document editable.
        Property designMode As String
        Property ondblclick As Object
        ' State of a formatting command at the caret, e.g. "Bold".
        Function queryCommandState(cmdID As String) As Boolean
        ' "FontName" gives a String, "FontSize" 1..7, "ForeColor"/"BackColor" an Integer &HBBGGRR.
        Function queryCommandValue(cmdID As String) As Object
    End Interface

End Namespace
