''' <summary>
''' The base views call Databind with the current Week or WeekDay whenever it changes.
''' </summary>
Public Interface IEditorControl
    'Implements the method used to databind a control with an obejct.
    Sub Databind(ByVal o As Object)

End Interface 'IEditorControl
