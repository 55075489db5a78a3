''' <summary>
''' Marks a form that takes the application's colour theme (ThemedMdiChildForm).
''' </summary>
Friend Interface IThemeAware
End Interface
