Partial Friend NotInheritable Class EmployeeDetailView
    Inherits Framework.Gui.EmployeeBaseView

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
