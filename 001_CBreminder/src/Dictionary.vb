''' <summary>
''' NameIdPair holds one name and one id string, each readable and writable through a property.
''' NameIdCollection keeps such pairs in the inner list of CollectionBase, building each pair from
''' the name and id passed to Add, and carries a separate GroupName label.
''' </summary>
Class NameIdPair
    Private _name As String
    Private _id As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property 'Name

    Public Property Id() As String
        Get
            Return _id
        End Get
        Set(ByVal Value As String)
            _id = Value
        End Set
    End Property 'Id

    Public Sub New(ByVal p_Name As String, ByVal p_Id As String, Optional ByVal p_val_def As String = "")
        Name = p_Name
        Id = p_Id
    End Sub
End Class

Class NameIdCollection
    Inherits CollectionBase

    Private _GroupName As String
    ''' <summary>
    ''' Add does no duplicate check, so the same name and id can be stored more than once.
    ''' </summary>
    Public Sub Add(ByVal p_Name As String, ByVal sID As String, Optional ByVal p_val_def As String = "")
        InnerList.Add(New NameIdPair(p_Name, sID))
    End Sub 'Add
    Public Property GroupName() As String  ' The name of the collection.
        Get
            Return _GroupName
        End Get
        Set(ByVal Value As String)
            _GroupName = Value
        End Set
    End Property 'GroupName
End Class
