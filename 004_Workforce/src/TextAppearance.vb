Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Design

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class TextAppearance
    Inherits System.Object

    ''' <summary>
    ''' Color.Empty marks an unset color, and in that case the getter falls back to the control's
    ''' current ForeColor.
    ''' </summary>
    Private mForeColor As Color = Color.Empty
    Private mFont As Font = Nothing
    Private mText As String = String.Empty
    Private mControl As Control = Nothing

    Friend Sub New(ByVal control As Control)
        MyBase.New()
        mControl = control
    End Sub

#Region "Properties"

    Public Function GetForeColor() As Color
        If mForeColor.Equals(Color.Empty) Then
            Return mControl.ForeColor
        Else
            Return mForeColor
        End If
    End Function

    Public Sub SetForeColor(ByVal Value As Color)
        ' Color.Equals also compares names, so switching from Color.Red to Color.FromArgb(255, 0,
        ' 0) counts as a change. Passing Color.Empty restores the fallback.
        If mForeColor.Equals(Value) = False Then
            mForeColor = Value
            mControl.Invalidate()
        End If
    End Sub

    Private Function ShouldSerializeForeColor() As Boolean
        Return mForeColor.Equals(Color.Empty) = False
    End Function

    Public Function GetFont() As Font
        ' A Nothing font falls back to the control's font, so changes to that font show through
        ' until one is set here.
        If mFont Is Nothing Then
            Return mControl.Font
        Else
            Return mFont
        End If
    End Function

    Public Sub SetFont(ByVal Value As Font)
        ' Fonts are compared by reference, so a new Font with identical settings still counts as a
        ' change and repaints. Passing Nothing restores the fallback.
        If Not CType(mFont, System.Object) Is CType(Value, System.Object) Then
            mFont = Value
            mControl.Invalidate()
        End If
    End Sub

    Private Function ShouldSerializeFont() As Boolean
        Return mFont Is Nothing = False
    End Function

    Public Function GetText() As String
        Return mText
    End Function

    Public Sub SetText(ByVal value As String)
        ' Nothing is stored as an empty string, so GetText never returns Nothing.
        If value Is Nothing Then
            value = String.Empty
        End If
        If mText <> value Then
            mText = value
            mControl.Invalidate()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns the name of the type.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "(" & Me.GetType.Name & ")"
    End Function

End Class
