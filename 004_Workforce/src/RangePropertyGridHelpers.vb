Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class RangeContainer
    Inherits StyledElement

    Private mRange As RangeSettings = Nothing

    Friend Sub New(ByVal control As Control)
        MyBase.New(control)
        ' The base StyledElement and the RangeSettings both receive the same control, so range
        ' changes invalidate the control that the element belongs to.
        mRange = New RangeSettings(control)
    End Sub

    ''' <summary>
    ''' Returns the single RangeSettings made in the constructor, so edits through it change this
    ''' container's range.
    ''' </summary>
    Public Function GetRange() As RangeSettings
        Return mRange
    End Function

End Class

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class RangeSettings
    Inherits System.Object

    ''' <summary>
    ''' The defaults describe a 0 to 100 range that steps by 5 and 20. No setter checks that the
    ''' minimum stays below the maximum or that the steps fit the range.
    ''' </summary>
    Private mMinimum As Integer = 0
    Private mMaximum As Integer = 100
    Private mLargeChange As Integer = 20
    Private mSmallChange As Integer = 5
    Private mEnabled As Boolean = True
    ''' <summary>
    ''' Every setter invalidates this control on a real change, so it must not be Nothing once a
    ''' value is changed.
    ''' </summary>
    Private mControl As Control = Nothing

    Friend Sub New(ByVal control As Control)
        MyBase.New()
        mControl = control
    End Sub

#Region "Properties"

    Public Function GetMinimum() As Integer
        Return mMinimum
    End Function

    Public Sub SetMinimum(ByVal value As Integer)
        ' Assigning an unchanged value does nothing, so only real edits trigger a repaint.
        If mMinimum <> value Then
            mMinimum = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetMaximum() As Integer
        Return mMaximum
    End Function

    Public Sub SetMaximum(ByVal value As Integer)
        If mMaximum <> value Then
            mMaximum = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetLargeChange() As Integer
        Return mLargeChange
    End Function

    Public Sub SetLargeChange(ByVal value As Integer)
        If mLargeChange <> value Then
            mLargeChange = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetSmallChange() As Integer
        Return mSmallChange
    End Function

    Public Sub SetSmallChange(ByVal value As Integer)
        If mSmallChange <> value Then
            mSmallChange = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetEnabled() As Boolean
        Return mEnabled
    End Function

    Public Sub SetEnabled(ByVal value As Boolean)
        If mEnabled <> value Then
            mEnabled = value
            mControl.Invalidate()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns the name of the type.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' Shows "(RangeSettings)" as the collapsed caption in a property grid.
        Return "(" & Me.GetType.Name & ")"
    End Function

End Class
