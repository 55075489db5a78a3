Namespace Global.Common

    ''' <summary>
    ''' A captioned NumericUpDown. Editor is the NumericUpDown, for bindings to its Value.
    ''' </summary>
    Public Class XPNumericLabel
        Inherits XPLabelControl

        ''' <summary>
        ''' The NumericUpDown given to the base constructor becomes EditControl, which Editor casts
        ''' back.
        ''' </summary>
        Public Sub New()
            MyBase.New(New NumericUpDown())
            ' Amounts such as salaries pass the NumericUpDown's own default of 100.
            Me.Editor.Maximum = Decimal.MaxValue
        End Sub

        ''' <summary>
        ''' Every property below forwards to this control, so bindings to Editor.Value and these
        ''' properties see the same state.
        ''' </summary>
        Public ReadOnly Property Editor() As NumericUpDown
            Get
                Return CType(Me.EditControl, NumericUpDown)
            End Get
        End Property

        Public Property Value() As Decimal
            Get
                Return Me.Editor.Value
            End Get
            Set(ByVal value As Decimal)
                ' NumericUpDown throws ArgumentOutOfRangeException for a value outside
                ' Minimum..Maximum; with the default Minimum of 0, a negative amount fails until
                ' Minimum is lowered.
                Me.Editor.Value = value
            End Set
        End Property

        Public Property DecimalPlaces() As Integer
            Get
                Return Me.Editor.DecimalPlaces
            End Get
            Set(ByVal value As Integer)
                ' NumericUpDown accepts 0 to 99 decimal places and throws for anything else.
                Me.Editor.DecimalPlaces = value
            End Set
        End Property

        Public Property Increment() As Decimal
            Get
                Return Me.Editor.Increment
            End Get
            Set(ByVal value As Decimal)
                ' NumericUpDown throws for a negative increment.
                Me.Editor.Increment = value
            End Set
        End Property

        Public Property Minimum() As Decimal
            Get
                Return Me.Editor.Minimum
            End Get
            Set(ByVal value As Decimal)
                ' Raising Minimum above the current Value pulls the Value up to it rather than
                ' failing, and also lifts Maximum if it would fall below.
                Me.Editor.Minimum = value
            End Set
        End Property

        Public Property Maximum() As Decimal
            Get
                Return Me.Editor.Maximum
            End Get
            Set(ByVal value As Decimal)
                ' Lowering Maximum below the current Value pulls the Value down to it, and also
                ' lowers Minimum if it would lie above.
                Me.Editor.Maximum = value
            End Set
        End Property

        Public Property ThousandsSeparator() As Boolean
            Get
                Return Me.Editor.ThousandsSeparator
            End Get
            Set(ByVal value As Boolean)
                Me.Editor.ThousandsSeparator = value
            End Set
        End Property

    End Class

End Namespace
