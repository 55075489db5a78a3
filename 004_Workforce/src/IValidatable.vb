''' <summary>
''' Marks an object that checks its own data before it is used (TemplateDocument).
''' </summary>
Friend Interface IValidatable
End Interface
