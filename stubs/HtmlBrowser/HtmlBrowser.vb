' Plain stand-in for the WebBrowser control, which never loads a page under Mono here (no HTML
' engine is installed). It is not a renderer: it keeps the page's HTML and shows the body's text
' (tags dropped, line breaks for <br> and block tags, entities decoded). ReadyState is Complete at
' once. Navigate loads "about:blank" and an http(s) address (a plain GET); any other address, or
' one that cannot be reached, leaves Document Nothing. When the page's designMode is "On" the text can be
' edited: each edit is written back into the HTML at the place of the changed characters, so the
' body's InnerHtml holds it and the markup around it stays. ExecCommand wraps the selected text in
' the matching tags. Own code written from the forms' calls.
Public Class HtmlBrowser
    Inherits TextBox

    Private pageDoc As Page
    Private updating As Boolean

    Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
    Public Event Navigating As WebBrowserNavigatingEventHandler

    Public Sub New()
        Multiline = True
        Me.ReadOnly = True
        ScrollBars = Windows.Forms.ScrollBars.Vertical
        BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' This property and IsWebBrowserContextMenuEnabled are only stored and change nothing in this
    ''' stub, unlike the WebBrowser control, where they govern dropping files onto the page and the
    ''' page's shortcut menu.
    ''' </summary>
    Public Property AllowWebBrowserDrop As Boolean = True
    Public Property IsWebBrowserContextMenuEnabled As Boolean = True
    ''' <summary>
    ''' Kept but never handed to any page script in this stub, unlike the WebBrowser control, where
    ''' script in the page reaches this object as window.external.
    ''' </summary>
    Public Property ObjectForScripting As Object

    Public ReadOnly Property ReadyState As WebBrowserReadyState
        Get
            ' Reported as Complete even before any document is loaded, unlike the WebBrowser
            ' control, which reports Uninitialized then and passes through Loading and Interactive
            ' while a page loads.
            Return WebBrowserReadyState.Complete
        End Get
    End Property

    ' Nothing until a page is loaded.
    Public ReadOnly Property Document As Page
        Get
            Return pageDoc
        End Get
    End Property

    Public Property DocumentText As String
        Get
            Return If(pageDoc Is Nothing, "", pageDoc.Html)
        End Get
        Set(value As String)
            ' The page loads synchronously, so DocumentCompleted is raised before this setter
            ' returns, unlike the WebBrowser control, which loads asynchronously and raises
            ' DocumentCompleted later from the message loop.
            LoadPage(value, New Uri("about:blank"))
        End Set
    End Property

    Public Property Url As Uri
        Get
            Return If(pageDoc Is Nothing, Nothing, pageDoc.Address)
        End Get
        Set(value As Uri)
            ' Setting Nothing throws here because ToString is called on it, unlike the WebBrowser
            ' control, which treats a Nothing Url as about:blank.
            Navigate(value.ToString)
        End Set
    End Property

    Public Sub Navigate(urlString As String)
        Dim target As Uri = Nothing
        If Uri.TryCreate(urlString, UriKind.Absolute, target) Then
            Dim e As New WebBrowserNavigatingEventArgs(target, "")
            RaiseEvent Navigating(Me, e)
            If e.Cancel Then Return
        End If
        If target IsNot Nothing AndAlso target.ToString = "about:blank" Then
            LoadPage("", target)
        ElseIf target IsNot Nothing AndAlso (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
            Try
                Using client As New Net.WebClient With {.Encoding = System.Text.Encoding.UTF8}
                    LoadPage(client.DownloadString(target), target)
                End Using
            Catch ex As Net.WebException
                pageDoc = Nothing
                ShowText("")
            End Try
        Else
            pageDoc = Nothing
            ShowText("")
        End If
    End Sub

    Private Sub LoadPage(html As String, address As Uri)
        pageDoc = New Page(Me, address)
        Me.ReadOnly = True
        pageDoc.SetHtml(If(html, ""))
        RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(address))
    End Sub

    ' The box text with line ends as the page keeps them (LF).
    Friend Function BoxText() As String
        Return MyBase.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
    End Function

    Friend Sub ShowText(text As String)
        If BoxText() = text Then Return
        updating = True
        Dim caret As Integer = SelectionStart
        MyBase.Text = text.Replace(vbLf, Environment.NewLine)
        SelectionStart = Math.Min(caret, TextLength)
        updating = False
    End Sub

    ' Box positions count a CR LF pair as two characters, page text positions as one.
    Friend Function TextIndex(boxIndex As Integer) As Integer
        Dim raw As String = MyBase.Text
        Return boxIndex - raw.Substring(0, Math.Min(boxIndex, raw.Length)).Count(Function(ch) ch = vbCr)
    End Function

    Friend Sub SelectText(start As Integer, length As Integer)
        Dim extra As Integer = Environment.NewLine.Length - 1
        Dim shown As String = BoxText()
        Dim lfBefore As Integer = shown.Substring(0, Math.Min(start, shown.Length)).Count(Function(ch) ch = vbLf)
        Dim lfIn As Integer = shown.Substring(Math.Min(start, shown.Length), Math.Max(0, Math.Min(length, shown.Length - start))).Count(Function(ch) ch = vbLf)
        [Select](start + lfBefore * extra, length + lfIn * extra)
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        If Not updating AndAlso pageDoc IsNot Nothing AndAlso Not Me.ReadOnly Then pageDoc.ApplyEdit(BoxText())
    End Sub

    ' A click on the page makes the element under the caret the active one and runs its "onclick"
    ' handlers (attached with AttachEventHandler), then the body's Click event.
    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        If pageDoc Is Nothing Then Return
        If SelectionLength = 0 Then pageDoc.Activate(TextIndex(SelectionStart))
        pageDoc.Body.OnClick()
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        If pageDoc IsNot Nothing Then pageDoc.Body.OnGotFocus()
    End Sub

    ' Keys typed in the page do not go through the form's KeyPreview, as with a browser.
    Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
        Return ProcessKeyEventArgs(m)
    End Function

    ' The document: the whole HTML, its body's text and the map from each text character to the
    ' HTML it came from (charStart/charEnd).
    Public Class Page
        Implements mshtml.IHTMLDocument2

        Private ReadOnly owner As HtmlBrowser
        Friend ReadOnly Address As Uri
        Friend Html As String = ""
        Private shown As String = ""
        Private charStart As New List(Of Integer)
        Private charEnd As New List(Of Integer)
        Private bodyStart, bodyEnd As Integer
        Private elementList As List(Of Element)
        Private bodyElement As Element
        Private activeElem As Element
        Private mode As String = "Off"

        Private Shared ReadOnly BlockTags As String() = {"p", "div", "li", "tr", "table", "ol", "ul", "blockquote", "hr", "h1", "h2", "h3", "h4", "h5", "h6", "center", "pre", "dl", "dt", "dd", "form"}
        Private Shared ReadOnly StartTagPattern As New System.Text.RegularExpressions.Regex("<([a-zA-Z][a-zA-Z0-9]*)((?:[^>""']|""[^""]*""|'[^']*')*)>")
        Private Shared ReadOnly AttributePattern As New System.Text.RegularExpressions.Regex("([^\s=/]+)(?:\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+)))?")

        Friend Sub New(browser As HtmlBrowser, pageAddress As Uri)
            owner = browser
            Address = pageAddress
            bodyElement = New Element(Me, -1, "body", Nothing)
        End Sub

        Public ReadOnly Property Body As Element
            Get
                Return bodyElement
            End Get
        End Property

        Public ReadOnly Property ActiveElement As Element
            Get
                Return If(activeElem, bodyElement)
            End Get
        End Property

        Public ReadOnly Property DomDocument As Object
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Links As List(Of Element)
            Get
                Return Elements().FindAll(Function(el) el.TagName = "a" AndAlso el.GetAttribute("href") <> "")
            End Get
        End Property

        Public Function GetElementById(id As String) As Element
            Return Elements().Find(Function(el) String.Equals(el.GetAttribute("id"), id, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Returns no document and ignores replaceInHistory in this stub, unlike
        ''' HtmlDocument.OpenNew, which returns the newly opened HtmlDocument.
        ''' </summary>
        Public Sub OpenNew(replaceInHistory As Boolean)
            SetHtml("")
        End Sub

        Public Sub Write(text As String)
            SetHtml(Html & text)
        End Sub

        Public Property designMode As String Implements mshtml.IHTMLDocument2.designMode
            Get
                Return mode
            End Get
            Set(value As String)
                mode = value
                owner.ReadOnly = Not String.Equals(value, "On", StringComparison.OrdinalIgnoreCase)
                owner.BackColor = SystemColors.Window
            End Set
        End Property

        Public Property ondblclick As Object Implements mshtml.IHTMLDocument2.ondblclick

        Public Function queryCommandState(cmdID As String) As Boolean Implements mshtml.IHTMLDocument2.queryCommandState
            Dim tags As String = CommandTags(cmdID)
            If tags = "" Then Return False
            Dim caret As Integer = Math.Min(owner.TextIndex(owner.SelectionStart), shown.Length)
            Return IsInside(tags, If(caret > 0, charStart(caret - 1), HtmlPosition(0)))
        End Function

        Public Function queryCommandValue(cmdID As String) As Object Implements mshtml.IHTMLDocument2.queryCommandValue
            Select Case cmdID.ToLowerInvariant()
                ' These are fixed values whatever the selection holds, unlike MSHTML, which
                ' reports the font name, size and colours actually in effect at the selection.
                Case "fontname" : Return ""
                Case "fontsize" : Return 2
                Case "forecolor" : Return 0
                Case "backcolor" : Return &HFFFFFF
            End Select
            Return Nothing
        End Function

        ' Formatting wraps the selection (block commands: its whole lines) in tags, named in upper
        ' case as MSHTML writes them (<FONT color=...>...</FONT>). Cut, Copy and Paste go to the
        ' text box. Commands that would open a dialog (CreateLink, InsertImage) do nothing here.
        Public Sub ExecCommand(command As String, showUI As Boolean, value As Object)
            ' The showUI argument is ignored for every command here, whereas MSHTML may show a
            ' dialog when it is True.
            Dim cmd As String = command.ToLowerInvariant()
            If cmd = "copy" Then owner.Copy() : Return
            If owner.ReadOnly Then Return
            Dim v As String = If(value Is Nothing, "", value.ToString)
            Select Case cmd
                Case "cut" : owner.Cut()
                Case "paste" : owner.Paste()
                Case "bold", "italic", "underline"
                    Dim tag As String = CommandTags(cmd).Split("|"c)(0).ToUpperInvariant()
                    If queryCommandState(cmd) Then Wrap("</" & tag & ">", "<" & tag & ">", False) Else Wrap("<" & tag & ">", "</" & tag & ">", False)
                Case "fontname" : Wrap("<FONT face=""" & v & """>", "</FONT>", False)
                Case "fontsize" : Wrap("<FONT size=""" & v & """>", "</FONT>", False)
                Case "forecolor" : Wrap("<FONT color=""" & v & """>", "</FONT>", False)
                Case "backcolor" : Wrap("<SPAN style=""background-color:" & v & """>", "</SPAN>", False)
                Case "insertorderedlist" : Wrap("<OL><LI>", "</LI></OL>", True)
                Case "insertunorderedlist" : Wrap("<UL><LI>", "</LI></UL>", True)
                Case "indent" : Wrap("<BLOCKQUOTE>", "</BLOCKQUOTE>", True)
                Case "outdent" : Unwrap("blockquote")
                Case "justifyleft", "justifycenter", "justifyright", "justifyfull"
                    Wrap("<DIV align=""" & If(cmd = "justifyfull", "justify", cmd.Substring(7)) & """>", "</DIV>", True)
                Case "inserthorizontalrule"
                    Dim pos As Integer = HtmlPosition(owner.TextIndex(owner.SelectionStart))
                    SetHtml(Html.Insert(pos, "<HR />"))
            End Select
        End Sub

        Private Shared Function CommandTags(cmdID As String) As String
            Select Case cmdID.ToLowerInvariant()
                Case "bold" : Return "b|strong"
                Case "italic" : Return "i|em"
                Case "underline" : Return "u"
                Case "insertorderedlist" : Return "ol"
                Case "insertunorderedlist" : Return "ul"
            End Select
            Return ""
        End Function

        ' True when an element named in tags ("b|strong") is open at pos.
        Private Function IsInside(tags As String, pos As Integer) As Boolean
            Dim depth As Integer = 0
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(Html.Substring(0, pos), "<(/?)(" & tags & ")\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                depth += If(m.Groups(1).Value = "", 1, -1)
            Next
            Return depth > 0
        End Function

        ' Where typing at text position index goes in the HTML.
        Private Function HtmlPosition(index As Integer) As Integer
            index = Math.Min(index, shown.Length)
            If index > 0 Then Return charEnd(index - 1)
            Return If(shown.Length > 0, charStart(0), bodyStart)
        End Function

        Private Sub Wrap(openTag As String, closeTag As String, wholeLines As Boolean)
            Dim s As Integer = Math.Min(owner.TextIndex(owner.SelectionStart), shown.Length)
            Dim e As Integer = Math.Min(owner.TextIndex(owner.SelectionStart + owner.SelectionLength), shown.Length)
            If wholeLines Then
                s = If(s > 0, shown.LastIndexOf(vbLf, s - 1) + 1, 0)
                e = shown.IndexOf(vbLf, e) : If e < 0 Then e = shown.Length
            End If
            If e <= s Then Return
            Dim a As Integer = charStart(s), b As Integer = charEnd(e - 1)
            ' Whole lines take the markup up to the line break with them.
            If wholeLines Then b = If(e < shown.Length, charStart(e), bodyEnd)
            SetHtml(Html.Substring(0, a) & openTag & Html.Substring(a, b - a) & closeTag & Html.Substring(b))
            owner.SelectText(s, e - s)
        End Sub

        ' Removes the innermost element named tag around the caret.
        Private Sub Unwrap(tag As String)
            Dim pos As Integer = HtmlPosition(owner.TextIndex(owner.SelectionStart))
            Dim open As Integer = Html.LastIndexOf("<" & tag, pos, StringComparison.OrdinalIgnoreCase)
            If open < bodyStart Then Return
            Dim el As New Element(Me, open, tag, Nothing)
            Dim inner As Integer = Html.IndexOf(">"c, open) + 1
            Dim close As Integer = inner + el.InnerHtml.Length
            If close < pos Then Return
            SetHtml(Html.Substring(0, open) & Html.Substring(inner, close - inner) & Html.Substring(Html.IndexOf(">"c, close) + 1))
        End Sub

        ' Writes a user edit of the text into the HTML: the changed characters' HTML is replaced by
        ' the new characters. Line breaks the markup adds are shown; should the text read back
        ' differ otherwise, the body is rebuilt from the text.
        Friend Sub ApplyEdit(newText As String)
            Dim oldText As String = shown
            Dim p As Integer = 0, q As Integer = 0
            Dim common As Integer = Math.Min(oldText.Length, newText.Length)
            While p < common AndAlso oldText(p) = newText(p)
                p += 1
            End While
            While q < common - p AndAlso oldText(oldText.Length - 1 - q) = newText(newText.Length - 1 - q)
                q += 1
            End While
            Dim a As Integer = HtmlPosition(p), b As Integer = a
            If oldText.Length - q > p Then a = charStart(p) : b = charEnd(oldText.Length - q - 1)
            SetHtml(Html.Substring(0, a) & Encode(newText, p, newText.Length - q) & Html.Substring(b))
            If Plain(shown) <> Plain(newText) Then Body.InnerHtml = Encode(newText, 0, newText.Length)
        End Sub

        Private Shared Function Plain(text As String) As String
            Return text.Replace(vbLf, "").Replace(vbTab, " ")
        End Function

        Private Shared Function Encode(text As String, first As Integer, last As Integer) As String
            Dim sb As New System.Text.StringBuilder
            For i As Integer = first To last - 1
                Dim ch As Char = text(i)
                Select Case ch
                    Case "&"c : sb.Append("&amp;")
                    Case "<"c : sb.Append("&lt;")
                    Case ">"c : sb.Append("&gt;")
                    Case CChar(vbLf) : sb.Append("<br />")
                    Case " "c, CChar(vbTab)
                        ' A space the page would fold into its neighbour is kept as &nbsp;.
                        Dim lone As Boolean = i > 0 AndAlso text(i - 1) <> " "c AndAlso text(i - 1) <> CChar(vbLf) AndAlso (i + 1 >= text.Length OrElse text(i + 1) <> " "c)
                        sb.Append(If(lone And ch = " "c, " ", "&nbsp;"))
                    Case Else : sb.Append(ch)
                End Select
            Next
            Return sb.ToString
        End Function

        Friend Sub SetHtml(value As String)
            Html = value
            ' Each change of the HTML rebuilds the Element objects, except the body element. An
            ' element taken earlier from Links or GetElementById therefore keeps its attributes
            ' and handlers only for itself, and they no longer reach the page. With the real
            ' HtmlDocument, elements remain part of the live document.
            elementList = Nothing
            activeElem = Nothing
            Derive()
            owner.ShowText(shown)
        End Sub

        Friend Sub FocusBrowser()
            owner.Focus()
        End Sub

        Friend Sub SetBody(inner As String)
            SetHtml(Html.Substring(0, bodyStart) & inner & Html.Substring(bodyEnd))
        End Sub

        Friend Function BodyHtml() As String
            Return Html.Substring(bodyStart, bodyEnd - bodyStart)
        End Function

        ' Builds the body's text and the character map.
        Private Sub Derive()
            Dim lower As String = Html.ToLowerInvariant()
            Dim tagAt As Integer = lower.IndexOf("<body")
            bodyStart = If(tagAt < 0, 0, lower.IndexOf(">"c, tagAt) + 1)
            If bodyStart = 0 AndAlso tagAt >= 0 Then bodyStart = Html.Length
            bodyEnd = lower.IndexOf("</body", bodyStart)
            If bodyEnd < 0 Then bodyEnd = Html.Length
            Dim sb As New System.Text.StringBuilder
            charStart.Clear() : charEnd.Clear()
            Dim spaceRun As Boolean = False
            Dim i As Integer = bodyStart
            While i < bodyEnd
                Dim ch As Char = Html(i)
                Dim emit As String = Nothing, nextI As Integer = i + 1
                If ch = "<"c Then
                    nextI = lower.IndexOf(">"c, i) + 1
                    If nextI = 0 OrElse nextI > bodyEnd Then nextI = bodyEnd
                    Dim name As String = System.Text.RegularExpressions.Regex.Match(lower.Substring(i, nextI - i), "^</?([a-z0-9]+)").Groups(1).Value
                    Dim closing As Boolean = String.CompareOrdinal(lower, i, "</", 0, 2) = 0
                    Dim last As Char = If(sb.Length > 0, sb(sb.Length - 1), CChar(vbLf))
                    If Not closing AndAlso (name = "style" OrElse name = "script" OrElse name = "head" OrElse name = "title") Then
                        Dim stopAt As Integer = lower.IndexOf("</" & name, nextI)
                        nextI = If(stopAt < 0, bodyEnd, Math.Min(bodyEnd, lower.IndexOf(">"c, stopAt) + 1))
                    ElseIf name = "br" OrElse (Array.IndexOf(BlockTags, name) >= 0 AndAlso last <> vbLf AndAlso last <> vbTab) Then
                        emit = vbLf
                    ElseIf (name = "td" OrElse name = "th") AndAlso Not closing AndAlso last <> vbLf AndAlso last <> vbTab Then
                        emit = vbTab
                    End If
                    spaceRun = False
                ElseIf ch = "&"c AndAlso lower.IndexOf(";"c, i) > i AndAlso lower.IndexOf(";"c, i) < Math.Min(i + 10, bodyEnd) Then
                    nextI = lower.IndexOf(";"c, i) + 1
                    emit = Net.WebUtility.HtmlDecode(Html.Substring(i, nextI - i)).Replace(ChrW(160), " "c)
                    spaceRun = False
                ElseIf Char.IsWhiteSpace(ch) Then
                    While nextI < bodyEnd AndAlso Char.IsWhiteSpace(Html(nextI))
                        nextI += 1
                    End While
                    If sb.Length > 0 AndAlso sb(sb.Length - 1) <> vbLf AndAlso Not spaceRun Then emit = " "
                    spaceRun = True
                Else
                    emit = ch
                    spaceRun = False
                End If
                If emit IsNot Nothing Then
                    For Each c As Char In emit
                        sb.Append(c) : charStart.Add(i) : charEnd.Add(nextI)
                    Next
                End If
                i = nextI
            End While
            ' A line break stands for all the markup up to the next character.
            For k As Integer = 0 To sb.Length - 2
                If sb(k) = vbLf Then charEnd(k) = charStart(k + 1)
            Next
            shown = sb.ToString
        End Sub

        Private Function Elements() As List(Of Element)
            If elementList Is Nothing Then
                elementList = New List(Of Element)
                For Each m As System.Text.RegularExpressions.Match In StartTagPattern.Matches(Html)
                    Dim attrs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    For Each am As System.Text.RegularExpressions.Match In AttributePattern.Matches(m.Groups(2).Value)
                        attrs(am.Groups(1).Value) = am.Groups(2).Value & am.Groups(3).Value & am.Groups(4).Value
                    Next
                    elementList.Add(New Element(Me, m.Index, m.Groups(1).Value.ToLowerInvariant(), attrs))
                Next
            End If
            Return elementList
        End Function

        ' A click on a link's text makes the link the active element and runs its onclick.
        Friend Sub Activate(index As Integer)
            If index >= shown.Length Then Return
            Dim pos As Integer = charStart(index)
            activeElem = Links.FindLast(Function(el) el.TagStart <= pos AndAlso el.InnerEnd() > pos)
            If activeElem IsNot Nothing Then activeElem.Fire("onclick")
        End Sub
    End Class

    Public Class Element
        Private ReadOnly owner As Page
        Friend ReadOnly TagStart As Integer   ' -1 for the body
        Friend ReadOnly TagName As String
        Private ReadOnly attributes As Dictionary(Of String, String)
        Private ReadOnly handlers As New List(Of KeyValuePair(Of String, EventHandler))

        ''' <summary>
        ''' In this stub, Click and GotFocus are raised only on the body, from the box's click and
        ''' focus. For any other element they never fire, unlike HtmlElement, whose events fire on
        ''' the element itself.
        ''' </summary>
        Public Event Click As EventHandler
        Public Event GotFocus As EventHandler

        Friend Sub New(page As Page, start As Integer, name As String, attrs As Dictionary(Of String, String))
            owner = page
            TagStart = start
            TagName = name
            attributes = If(attrs, New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase))
        End Sub

        Public Property InnerHtml As String
            Get
                If TagStart < 0 Then Return owner.BodyHtml()
                Dim range As Integer() = InnerRange()
                Return owner.Html.Substring(range(0), range(1) - range(0))
            End Get
            Set(value As String)
                If TagStart < 0 Then owner.SetBody(value) : Return
                Dim range As Integer() = InnerRange()
                owner.SetHtml(owner.Html.Substring(0, range(0)) & value & owner.Html.Substring(range(1)))
            End Set
        End Property

        Public ReadOnly Property Name As String
            Get
                Return GetAttribute("name")
            End Get
        End Property

        Public Function GetAttribute(attributeName As String) As String
            Dim value As String = Nothing
            ' The checked state reads "True" or "False", as MSHTML gives it.
            If String.Equals(attributeName, "checked", StringComparison.OrdinalIgnoreCase) Then Return CStr(attributes.TryGetValue(attributeName, value) AndAlso value <> "False")
            Return If(attributes.TryGetValue(attributeName, value), value, "")
        End Function

        Public Sub SetAttribute(attributeName As String, value As String)
            ' Only the element's own dictionary changes; the markup is left as it is. The value
            ' therefore does not appear in InnerHtml or DocumentText and is lost on the next
            ' rebuild, unlike HtmlElement.SetAttribute, which changes the live element.
            attributes(attributeName) = value
        End Sub

        ' The same handler is kept once per event.
        Public Sub AttachEventHandler(eventName As String, eventHandler As EventHandler)
            Dim entry As New KeyValuePair(Of String, EventHandler)(eventName.ToLowerInvariant(), eventHandler)
            If Not handlers.Contains(entry) Then handlers.Add(entry)
        End Sub

        Public Sub [RaiseEvent](eventName As String)
            ' Only handlers attached with AttachEventHandler run, because no script exists here.
            ' With HtmlElement.RaiseEvent, event handlers written in the page's markup would run
            ' as well.
            Fire(eventName)
        End Sub

        Public Sub Focus()
            ' Focuses the whole text box and leaves the caret where it is, unlike
            ' HtmlElement.Focus, which moves focus to the element itself.
            owner.FocusBrowser()
        End Sub

        Friend Sub Fire(eventName As String)
            For Each entry In handlers.ToArray()
                If entry.Key = eventName.ToLowerInvariant() Then entry.Value.Invoke(Me, EventArgs.Empty)
            Next
        End Sub

        Friend Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnGotFocus()
            RaiseEvent GotFocus(Me, EventArgs.Empty)
        End Sub

        ' Start and end of the content: after the start tag up to its matching end tag.
        Private Function InnerRange() As Integer()
            Dim html As String = owner.Html
            Dim first As Integer = html.IndexOf(">"c, TagStart) + 1
            Dim depth As Integer = 1
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(html.Substring(first), "<(/?)" & TagName & "\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                depth += If(m.Groups(1).Value = "", 1, -1)
                If depth = 0 Then Return {first, first + m.Index}
            Next
            Return {first, first}
        End Function

        Friend Function InnerEnd() As Integer
            Return InnerRange()(1)
        End Function
    End Class

End Class
