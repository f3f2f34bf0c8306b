' Rewrites legacy HTML so that FONT tags become span tags with an equivalent inline style, and
' strips every anchor tag while keeping the link text. ConvertFontTags first normalizes tag case,
' then builds each span's style from any existing style plus its size, face and color attributes,
' calling ReadAttributeValue to pull out each value, and finally removes anchors. Option Compare
' Text makes the = and <> string tests here case-insensitive.
Option Compare Text

Module FontTagConverter
    Public Function ConvertFontTags(ByVal html As String) As String
        Dim i1 As Integer = 1
        Dim i2 As Integer = 1
        Dim x1 As String = ""
        Dim x2 As String = ""
        Dim atts() = {"size", "face", "color"}
        Dim styles() = {"font-size", "font-family", "color"}
        If IsNothing(html) OrElse html = "" Then Return ""

        html = Replace(html, "<FONT ", "<span ", 1, -1, CompareMethod.Text)
        html = Replace(html, "</FONT>", "</span>", 1, -1, CompareMethod.Text)
        ' String.Replace is case-sensitive, unlike the Replace calls given CompareMethod.Text, so
        ' these lines fold common upper-case forms into the lower-case ones the later searches
        ' expect.
        html = html.Replace("<SPAN ", "<span ")
        html = html.Replace("</SPAN>", "</span>")
        html = html.Replace("<A ", "<a ")
        html = html.Replace("</A>", "</a>")
        html = html.Replace(" STYLE=", " style=")
        Do
            i1 = InStr(i1, html, "<span ", CompareMethod.Text)
            If i1 = 0 Then Exit Do
            i2 = InStr(i1, html, ">", CompareMethod.Text)
            If i2 = 0 Then Exit Do
            ' InStr positions are 1-based, so as a 0-based index i1 points just past "<" and the
            ' length stops before ">": st is the tag body, such as "span size=3 color=red".
            Dim st As String = html.Substring(i1, i2 - i1 - 1)
            Dim s As String = " style="
            Dim i As Integer = InStr(st, s, CompareMethod.Text)
            If i > 0 Then
                x2 = ReadAttributeValue(st.Substring(i + s.Length - 1), i)
                If x2.Length > 0 Then
                    If x2.Substring(x2.Length - 1, 1) <> ";" Then x2 += ";"
                End If
                x1 = "<span style=""" + x2.ToLower()
            Else
                x1 = "<span style="""
            End If

            For q = 0 To atts.Length - 1
                s = " " + atts(q) + "="
                st = st.Replace(s.ToUpper, s)
                i = InStr(st, s, CompareMethod.Text)
                If i > 0 Then    ' only first is considered
                    x2 = ReadAttributeValue(st.Substring(i + s.Length - 1), i)
                    ' Relative sizes get 3 added before being clamped to 1..7 and mapped: size=3
                    ' gives 12pt, size="+1" gives 4 and so 14pt, and size=9 clamps to 7 and gives
                    ' 36pt.
                    If atts(q) = "size" Then x2 = CStr(Choose(Math.Max(1, Math.Min(7, CInt(x2) + If(x2.StartsWith("+") OrElse x2.StartsWith("-"), 3, 0))), "8", "10", "12", "14", "18", "24", "36")) + "pt"
                    x1 += styles(q) + ": " + x2 + ";"
                End If
            Next
            x1 += """>"
            ' Every identical tag in the document is rewritten at once, and moving i1 past the "<"
            ' stops the next search from matching the new tag that now starts at i1.
            html = Replace(html, "<" + st + ">", x1, 1, -1, CompareMethod.Text)
            i1 += 1
        Loop

        Do
            ' does not support links with different lines after <a...>
            Dim linkStart As Integer = InStr(html, "<a ", CompareMethod.Text)
            If linkStart = 0 Then Exit Do
            Dim i As Integer = InStr(linkStart, html, ">", CompareMethod.Text)
            If i > 0 Then
                ' Removes all copies of this opening anchor tag at once, and the loop repeats
                ' until none remain.
                html = html.Replace("<" + html.Substring(linkStart, i - linkStart - 1) + ">", "")
            Else
                Exit Do
            End If
        Loop
        html = html.Replace("</a>", "")

        Return html.Replace("</font>", "</span>").Replace("</FONT>", "</span>").
            Replace("</SPAN>", "</span>")
    End Function

    ''' <summary>
    ''' The text must start at the value and must not be empty, or Substring throws. A quoted value
    ''' runs to its closing quote and keeps spaces, so "Arial Black" color=red gives Arial Black,
    ''' while an unquoted value stops at a space or "&gt;", so red size=2 gives red.
    ''' </summary>
    Public Function ReadAttributeValue(text As String, position As Integer) As String
        Dim x As String = ""
        Dim q As Boolean = text.Substring(0, 1) = """"
        Dim l As Integer = 0

        For i1 As Integer = 0 To text.Length - 1
            Dim s As String = text.Substring(i1, 1)
            If s <> """" Then
                If s = ">" Then Exit For
                If Not q AndAlso s = " " Then Exit For
                x += s
            Else
                l += 1
                If l = 2 Then Exit For
            End If
        Next
        Return x.Replace("""", "")
    End Function

End Module
