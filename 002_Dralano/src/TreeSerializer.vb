''' <summary>
''' The Files module's folder tree as XML: &lt;tv&gt; holds one &lt;n name=".." tag=".." s=".."&gt; per
''' folder, nested like the folders; tag is the folder id and s is 1 for an expanded folder. The
''' tree's own Tag keeps the highest folder id issued so far.
''' </summary>
Public NotInheritable Class TreeSerializer
    Private Sub New()
    End Sub

    Public Shared Sub LoadTree(ByVal xml As String, ByVal tree As TreeView)
        Dim lastTag As Integer = 0
        tree.BeginUpdate()
        tree.Nodes.Clear()
        AddNodes(System.Xml.Linq.XDocument.Parse(xml).Root, tree.Nodes, lastTag)
        tree.EndUpdate()
        tree.Tag = lastTag.ToString
    End Sub

    Private Shared Sub AddNodes(ByVal parent As System.Xml.Linq.XElement, ByVal nodes As TreeNodeCollection, ByRef lastTag As Integer)
        For Each element As System.Xml.Linq.XElement In parent.Elements("n")
            Dim name As String = CStr(element.Attribute("name"))
            Dim node As TreeNode = nodes.Add(name, name)
            node.Tag = CStr(element.Attribute("tag"))
            lastTag = Math.Max(lastTag, CInt(node.Tag))
            AddNodes(element, node.Nodes, lastTag)
            If CStr(element.Attribute("s")) = "1" Then node.Expand()
        Next
    End Sub

    Public Shared Function SaveTree(ByVal tree As TreeView) As String
        Dim root As New System.Xml.Linq.XElement("tv")
        SaveNodes(tree.Nodes, root)
        If root.IsEmpty Then root.Value = ""
        Return "<?xml version=""1.0"" encoding=""utf-8"" ?>" & root.ToString(System.Xml.Linq.SaveOptions.DisableFormatting)
    End Function

    Private Shared Sub SaveNodes(ByVal nodes As TreeNodeCollection, ByVal parent As System.Xml.Linq.XElement)
        For Each node As TreeNode In nodes
            Dim element As New System.Xml.Linq.XElement("n", New System.Xml.Linq.XAttribute("name", node.Text),
                                                 New System.Xml.Linq.XAttribute("tag", node.Tag.ToString),
                                                 New System.Xml.Linq.XAttribute("s", If(node.IsExpanded, "1", "0")))
            SaveNodes(node.Nodes, element)
            parent.Add(element)
        Next
    End Sub

    ''' <summary>The folder id that follows lastTag.</summary>
    Public Shared Function NewNodeTag(ByVal lastTag As String) As Object
        Return (CInt(lastTag) + 1).ToString
    End Function
End Class
