Option Explicit On 

Imports Common.Object
Imports Common
Imports Framework.Util

''' <summary>
''' Base for list panes. Databind and the list commands below do nothing here and only act once a
''' subclass overrides them.
''' </summary>
Public Class BaseListPane : Inherits MDIControl
    Implements IEditorControl

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region

#Region "Functions"

    Overridable Sub Check()
    End Sub
    Overridable Sub CreateNew()
    End Sub
    Overridable Sub UnCheck()
    End Sub
    Overridable Sub Open()
    End Sub

    Overridable Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
    End Sub

#End Region

End Class
