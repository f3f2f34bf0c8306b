Imports Xunit

Public Class HtmlCleanupTests
    <Fact>
    Public Sub FontTagsBecomeSpansAndLinksAreStripped()
        ' Size 3 is expected as 12pt, and the colour as a style entry; the anchor loses its tag
        ' but keeps its text "b".
        Dim html = FontTagConverter.ConvertFontTags("<FONT size=3 color=""red"">a</FONT> <a href=""x"">b</a>")
        Assert.Equal("<span style=""font-size: 12pt;color: red;"">a</span> b", html)
    End Sub
End Class
