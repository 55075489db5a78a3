' Gives a labelled text box for a gender type's name: the constructor sets the caption once, and
' Databind replaces any old binding with one from the Editor's Text to that record's Name.
Imports Common

Namespace Editors

  <Serializable()> _
  Public Class GenderTypeName
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Name"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.GenderType.Name)

    End Sub

#End Region

  End Class

End Namespace
