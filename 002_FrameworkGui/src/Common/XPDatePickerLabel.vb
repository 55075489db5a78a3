Namespace Global.Common

    ''' <summary>
    ''' A captioned DateTimePicker. Editor is the DateTimePicker, for bindings to its Value.
    ''' </summary>
    Public Class XPDatePickerLabel
        Inherits XPLabelControl

        ''' <summary>
        ''' The DateTimePicker given to the base constructor becomes EditControl, which Editor casts
        ''' back.
        ''' </summary>
        Public Sub New()
            MyBase.New(New DateTimePicker())
        End Sub

        Public ReadOnly Property Editor() As DateTimePicker
            Get
                Return CType(Me.EditControl, DateTimePicker)
            End Get
        End Property

        Public Property Value() As Date
            Get
                Return Me.Editor.Value
            End Get
            Set(ByVal value As Date)
                ' DateTimePicker throws ArgumentOutOfRangeException for a date outside its
                ' MinDate..MaxDate range.
                Me.Editor.Value = value
            End Set
        End Property

        ''' <summary>
        ''' The inherited Text returns the picker's text, which follows this format.
        ''' </summary>
        Public Property Format() As DateTimePickerFormat
            Get
                Return Me.Editor.Format
            End Get
            Set(ByVal value As DateTimePickerFormat)
                Me.Editor.Format = value
            End Set
        End Property

    End Class

End Namespace
