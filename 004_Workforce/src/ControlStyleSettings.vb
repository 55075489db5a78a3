' Holds drawing options for one owner control and repaints that control when an option actually
' changes. The ExpandableObjectConverter lets a PropertyGrid show it as an expandable node whose
' collapsed text comes from ToString, and GetBorder exposes a LineStyle built for the same owner.
Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class ControlStyleSettings

    Private _alignment As DrawAlignment = DrawAlignment.None
    Private _spacing As DrawAlignment = DrawAlignment.BeforeData
    Private _layout As LineStyle = Nothing
    Private _owner As Control = Nothing

    ''' <summary>
    ''' The owner must not be Nothing, since both setters call Invalidate on it.
    ''' </summary>
    Friend Sub New(ByVal owner As Control)
        _owner = owner
        _layout = New LineStyle(owner)
    End Sub

    Public ReadOnly Property GetBorder() As LineStyle
        Get
            Return _layout
        End Get
    End Property

    Public Property Alignment() As DrawAlignment
        Get
            Return _alignment
        End Get
        Set(ByVal value As DrawAlignment)
            ' Equal values skip Invalidate, so reassigning the current value causes no repaint.
            If _alignment <> value Then
                _alignment = value
                _owner.Invalidate()
            End If
        End Set
    End Property

    Public Property Spacing() As DrawAlignment
        Get
            Return _spacing
        End Get
        Set(ByVal value As DrawAlignment)
            If _spacing <> value Then
                _spacing = value
                _owner.Invalidate()
            End If
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return StringTable.GetString(-2086219375) & Me.GetType().Name & StringTable.GetString(-2086219367)
    End Function

End Class
