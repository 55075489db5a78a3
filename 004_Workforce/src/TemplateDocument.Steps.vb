''' <summary>
''' The two steps Generate runs before it fills the template. Each letter supplies its own.
''' </summary>
Partial Friend MustInherit Class TemplateDocument

#Region "Steps"

    ''' <summary>
    ''' Checks the record the letter is written from.
    ''' </summary>
    Protected MustOverride Sub ValidateSource()

    ''' <summary>
    ''' Adds the letter's own tags and bookmarks, asking the user for what the record lacks.
    ''' </summary>
    Protected MustOverride Sub BuildTags()

#End Region

End Class
