' Shows an HTML fragment supplied by the caller in a rounded window that can be dragged with the
' left mouse button. The caller sets BodyHtml, FormWidth, FormHeight and ShowCloseButton before
' showing the form. On load, the fragment is wrapped in a page with fixed styles, written into
' Browser, and the size is applied.
Imports System.Windows.Forms

Public Class HtmlMessageForm
    Public BodyHtml As String = ""
    Public FormWidth As Integer = 0
    Public FormHeight As Integer = 0
    Public ShowCloseButton As Boolean = False
    ''' <summary>
    ''' Screen position of the cursor at the previous mouse move.
    ''' </summary>
    Private lastMousePosition As Point

    Private Sub HtmlMessageForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' A cursor move from (100,100) to (105,98) with the left button held moves the form by
        ' (5,-2).
        If e.Button = MouseButtons.Left Then Me.Location += MousePosition - lastMousePosition
        lastMousePosition = MousePosition
    End Sub

    Private Sub HtmlMessageForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateHelper.RoundCorners(Me, 20)
        CloseButton.Visible = ShowCloseButton

        Dim strHTML As New Text.StringBuilder

        strHTML.Append("<html><head>")
        strHTML.Append("<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />")
        ' Asks the embedded Internet Explorer engine to render in IE10 mode.
        strHTML.Append("<meta http-equiv=""X-UA-Compatible"" content=""IE=10"" >")
        strHTML.Append("<style>")
        strHTML.Append("body{margin:15px;font-family:Verdana,Helvetica,Arial;font-size:10pt;line-height: 110%;}")
        strHTML.Append("ol,ul {margin-top:3px;margin-bottom:3px;margin-left:10px;}")
        strHTML.Append("li {margin-top:3px;margin-bottom:3px;margin-left:15px;}")
        strHTML.Append("p {margin-top:0px;margin-bottom:5px;}")
        strHTML.Append("table{margin-top:0px;margin-bottom:0px;font-size:10pt;}")
        strHTML.Append("tr{padding-top:0px;padding-bottom:0px;}")
        strHTML.Append("td{font-size:0.8em;padding-left:5px;padding-right:5px;vertical-align:top;}")
        strHTML.Append("img.icn12{border:none;margin-left:10px;margin-bottom:0px;width:12px;height:12px;}")
        strHTML.Append("input.icn12{border:none;margin-left:10px;margin-bottom:0px;width:12px;height:12px;}")
        strHTML.Append("</style>")
        strHTML.Append("</head>")

        strHTML.Append("<body>")
        strHTML.Append(Me.BodyHtml)
        strHTML.Append("</body></html>")

        ' The document can only be written once the blank page has loaded, so messages are pumped
        ' and checked every 10 ms until it is complete.
        Browser.Navigate("about:blank")
        While Browser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Browser.Document.Write(strHTML.ToString)

        ' A zero size keeps the designer's width or height.
        If FormWidth > 0 Then Me.Width = FormWidth
        If FormHeight > 0 Then Me.Height = FormHeight
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub
End Class
