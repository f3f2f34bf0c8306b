''' <summary>
''' A list of categories as the combos bind it (DisplayMember "c1375", ValueMember "c3999"). Read
''' from the tt row p=recordType, q=kind: b holds the owner's user id, then per category its id, a
''' flag and its name, all joined by ChrW(17); for the calendar (kind 12) f holds the colours.
''' </summary>
Public Class CategoryList
    Inherits List(Of CategoryItem)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The stored categories (withStored), framed by the entries the caller wants: a blank "-1"
    ''' and "all" (9999) first, "none" (0) and "archive" (9998) last. For the budget (kind 17) and
    ''' the classified items (16) parentId picks the row (column g).
    ''' </summary>
    Public Sub New(ByVal recordType As Integer, ByVal kind As Integer, ByVal parentId As Integer, ByVal withAll As Boolean,
                   ByVal withNone As Boolean, ByVal withStored As Boolean, ByVal withArchive As Boolean, ByVal withBlank As Boolean)
        If withBlank Then Add("", "-1", "")
        If withAll Then Add("< " & Localization.GetText("w0007", "") & " >", "9999", "")
        If withStored Then AddStored(recordType, kind, parentId)
        If withNone Then Add("< " & Localization.GetText("w0008", "") & " >", "0", "")
        If withArchive Then Add("< " & Localization.GetText("w0737", "") & " >", "9998", "")
    End Sub

    Private Sub AddStored(ByVal recordType As Integer, ByVal kind As Integer, ByVal parentId As Integer)
        Dim rows As DataTable
        If recordType = 10 AndAlso (kind = 16 OrElse kind = 17) Then
            rows = Database.QueryWithValues("select a,b,f from tt where d=0 and p=@p0 and q=@p1 and g=@p2;", recordType, kind, parentId)
        Else
            rows = Database.QueryWithValues("select a,b,f from tt where d=0 and p=@p0 and q=@p1;", recordType, kind)
        End If
        Dim crypto As New EncryptionHelper
        For Each row As DataRow In rows.Rows
            Dim id As ULong = CULng(row("a"))
            Dim fields() As String = Split(crypto.DecryptWithMetadata(row("b").ToString, kind, id), ChrW(17))
            ' Each user keeps his own list.
            If fields(0) <> AppSettings.CurrentUserId.ToString Then Continue For
            Dim colours() As String = {}
            If kind = 12 Then colours = Split(crypto.DecryptWithMetadata(row("f").ToString, kind, id), " ")
            For i As Integer = 1 To fields.Length - 3 Step 3
                Dim item As New CategoryItem(fields(i + 2), fields(i), "")
                If i \ 3 + 1 < colours.Length Then item.ColorCode = colours(i \ 3 + 1)
                MyBase.Add(item)
            Next
            Exit For
        Next
    End Sub

    Public Overloads Sub Add(ByVal name As String, ByVal value As String, ByVal fieldsXml As String)
        MyBase.Add(New CategoryItem(name, value, fieldsXml))
    End Sub

    ''' <summary>Position of the category with this value; -1 when it is not listed.</summary>
    Public Function c0328(ByVal value As String) As Integer
        Return FindIndex(Function(item) item.c3999 = value)
    End Function

    Public Function GetValueAt(ByVal index As Integer, ByVal defaultValue As String) As String
        If index < 0 OrElse index >= Count Then Return defaultValue
        Return Item(index).c3999
    End Function

    ''' <summary>Name of the category with this value; "" when it is not listed.</summary>
    Public Function GetDisplayName(ByVal value As String) As String
        Dim index As Integer = c0328(value)
        If index < 0 Then Return ""
        Return Item(index).c1375
    End Function

    ''' <summary>The listed subcategories as &lt;subcats&gt; XML, as CategoriesForm writes them back.</summary>
    Public ReadOnly Property SourceXml As String
        Get
            Dim xml As New Text.StringBuilder("<subcats>")
            For Each item As CategoryItem In Me
                If item.c3999 = "9999" OrElse item.c3999 = "9998" OrElse item.c3999 = "0" Then Continue For
                xml.Append("<sub id=""" & item.c3999 & """><c>" & System.Xml.XmlConvert.EncodeName(item.c1375) & "</c>" & item.FieldsXml & "</sub>")
            Next
            Return xml.Append("</subcats>").ToString
        End Get
    End Property
End Class

''' <summary>One category: name, value (its id) and the XML of its subcategories or fields.</summary>
Public Class CategoryItem
    Public Sub New(ByVal name As String, ByVal value As String, ByVal fieldsXml As String)
        c1375 = name
        c3999 = value
        Me.FieldsXml = fieldsXml
    End Sub

    ''' <summary>The name shown.</summary>
    Public ReadOnly Property c1375 As String
    ''' <summary>The value: the category's id.</summary>
    Public ReadOnly Property c3999 As String
    Public Property FieldsXml As String
    ''' <summary>The calendar's colour, "#AARRGGBB"; "" when none is stored.</summary>
    Public Property ColorCode As String = ""
End Class
