' Supplies two labelled editors for a log entry: a date picker whose Editor Value is bound to
' DateStamp, and a text box whose Editor Text is bound to Description. Each constructor sets the
' caption, and each Databind drops earlier bindings before binding to the record it is given.
Namespace Editors

  <Serializable()> _
  Public Class LogDateStamp
    Inherits Common.XPDatePickerLabel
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

      Me.Label = "Date Stamp"

      Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      ' Clearing first keeps a repeat call from adding a second Value binding, which would raise
      ' an ArgumentException.
      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Log.DateStamp)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class LogDescription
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

      Me.Label = "Description"

      Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Log.Description)

    End Sub

#End Region

  End Class

End Namespace
