''' <summary>
''' Pairs a display label with a CodeCategory and offers two shared helpers: a fixed list of
''' thirteen label/category items built from the string table, and a lookup that turns a code ID
''' into a name through the database facade, falling back to a default text when the lookup fails.
''' </summary>
Friend NotInheritable Class CodeItem

    Private _category As CodeCategory
    Private _label As String

    ''' <summary>
    ''' Private, so outside code must supply both a label and a category.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Sub New(ByVal itemLabel As String, ByVal itemCategory As CodeCategory)
        _label = itemLabel
        _category = itemCategory
    End Sub

    Public Shared Function GetItems() As List(Of CodeItem)
        ' List order, not category value, sets item order: category 10 comes first, then 1, then
        ' 11, then 2; each category from 1 to 13 appears exactly once.
        Dim items As New List(Of CodeItem)
        items.Add(New CodeItem(StringTable.GetString(-2086254413), CType(10, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086254460), CType(1, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086254456), CType(11, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258835), CType(2, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258868), CType(3, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258886), CType(4, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258903), CType(6, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258703), CType(9, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258733), CType(5, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258743), CType(7, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258784), CType(8, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258796), CType(12, CodeCategory)))
        items.Add(New CodeItem(StringTable.GetString(-2086258792), CType(13, CodeCategory)))
        Return items
    End Function

    Public Shared Function GetCodeName(ByVal codeId As Integer) As String
        ' Starts with the fallback text; any exception from creating the facade, the lookup or
        ' reading Name (a Nothing result included) leaves that text in place.
        Dim codeName As String = StringTable.GetString(-2086258808)
        Try
            Dim facade As New Database.CodeFacade
            codeName = facade.GetCode(codeId).Name
        Catch ex As Exception
        End Try
        Return codeName
    End Function

    Public Property Category() As CodeCategory
        Get
            Return _category
        End Get
        Set(ByVal value As CodeCategory)
            _category = value
        End Set
    End Property

    Public Property Label() As String
        Get
            Return _label
        End Get
        Set(ByVal value As String)
            _label = value
        End Set
    End Property

End Class
