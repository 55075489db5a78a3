Namespace Global.Common

    ''' <summary>
    ''' A captioned TextBox. Editor is the TextBox itself, for bindings to its Text.
    ''' </summary>
    Public Class XPTextBoxLabel
        Inherits XPLabelControl

        Public Sub New()
            ' The TextBox is created here and passed to the base, which holds it as EditControl.
            ' Editor casts it back.
            MyBase.New(New TextBox())
        End Sub

        Public ReadOnly Property Editor() As TextBox
            Get
                ' The cast holds because the constructor always passes a TextBox.
                Return CType(Me.EditControl, TextBox)
            End Get
        End Property

        Public Property Multiline() As Boolean
            Get
                Return Me.Editor.Multiline
            End Get
            Set(ByVal value As Boolean)
                Me.Editor.Multiline = value
                ' A multiline box gets a vertical scroll bar, and switching back to a single line
                ' removes it.
                Me.Editor.ScrollBars = If(value, ScrollBars.Vertical, ScrollBars.None)
            End Set
        End Property

        ''' <summary>
        ''' Cut, Copy and Paste forward to the inner TextBox, so clipboard commands act on its
        ''' selection.
        ''' </summary>
        Public Overrides Sub Cut()
            Me.Editor.Cut()
        End Sub

        Public Overrides Sub Copy()
            Me.Editor.Copy()
        End Sub

        Public Overrides Sub Paste()
            Me.Editor.Paste()
        End Sub

    End Class

End Namespace
