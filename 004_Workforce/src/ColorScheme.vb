Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class ColorScheme
    ''' <summary>
    ''' Color.Empty marks the color as unset, so GetTextColor falls back to the owner's current
    ''' ForeColor and follows later ForeColor changes instead of a copy.
    ''' </summary>
    Private textColor As Color = Color.Empty
    Private accentColor As Color = Color.Empty
    Private kind As FillKind = FillKind.sm
    Private owner As Control = Nothing

    ''' <summary>
    ''' The owner must not be null: the getters read its ForeColor while a color is unset, and every
    ''' setter calls its Invalidate.
    ''' </summary>
    Friend Sub New(ByVal btxt As Control)
        owner = btxt
    End Sub

    Public Function GetTextColor() As Color
        ' Example: with no text color stored and ForeColor Black, this returns Black; after
        ' SetTextColor(Color.Red) it returns Red whatever ForeColor is.
        If textColor.Equals(Color.Empty) Then
            Return owner.ForeColor
        End If
        Return textColor
    End Function

    ''' <summary>
    ''' Setting Color.Empty makes GetTextColor follow ForeColor again.
    ''' </summary>
    Public Sub SetTextColor(ByVal bcolor As Color)
        ' Color.Equals also compares how a color was made, so Color.Red and the same ARGB value
        ' from Color.FromArgb count as different and still repaint.
        If Not textColor.Equals(bcolor) Then
            textColor = bcolor
            owner.Invalidate()
        End If
    End Sub

    Private Function HasTextColor() As Boolean
        ' True only when an explicit color is stored, which tells it apart from the ForeColor
        ' fallback.
        Return Not textColor.Equals(Color.Empty)
    End Function

    Public Function GetAccentColor() As Color
        If accentColor.Equals(Color.Empty) Then
            Return owner.ForeColor
        End If
        Return accentColor
    End Function

    ''' <summary>
    ''' Setting Color.Empty makes GetAccentColor follow ForeColor again.
    ''' </summary>
    Public Sub SetAccentColor(ByVal bcolor As Color)
        If Not accentColor.Equals(bcolor) Then
            accentColor = bcolor
            owner.Invalidate()
        End If
    End Sub

    Private Function HasAccentColor() As Boolean
        Return Not accentColor.Equals(Color.Empty)
    End Function

    ''' <summary>
    ''' Until SetFillMethod changes it, this returns FillKind.sm.
    ''' </summary>
    Public Function GetKind() As FillKind
        Return kind
    End Function

    ''' <summary>
    ''' Only a real change repaints the owner.
    ''' </summary>
    Public Sub SetFillMethod(ByVal bBorder As FillKind)
        If kind <> bBorder Then
            kind = bBorder
            owner.Invalidate()
        End If
    End Sub

    Public Overrides Function ToString() As String
        Return "(" & Me.GetType().Name & ")"
    End Function
End Class
