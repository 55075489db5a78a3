' Gives a labelled text box for a laborer's name: the constructor sets the caption, and Databind
' replaces any earlier binding with one from the Editor's Text to the Name column of the given
' record.
Namespace Editors

  <Serializable()> _
  Public Class LaborerName
    Inherits Common.XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()

      InitializeControl()

    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      Me.SuspendLayout()

      Me.Label = "Name"

      Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Laborer.Name)

    End Sub

#End Region

  End Class

End Namespace
