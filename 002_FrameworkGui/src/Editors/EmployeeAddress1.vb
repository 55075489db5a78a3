Namespace Editors
    ''' <summary>
    ''' Labelled text box for the employee's Address1, the first of the address lines whose other
    ''' two editors, EmployeeAddress2 and EmployeeAddress3, stand in EmployeeEditors.vb.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeAddress1
        Inherits Common.XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Address1"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Database.Columns.Employee.Address1)
        End Sub

    End Class

End Namespace
