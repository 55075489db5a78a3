' Describes a line for an owning control: its colour, dash style, visibility and width, shown as
' an expandable property in a property grid. Each setter stores a new value only when it differs
' from the current one, and then invalidates the owner so the control repaints. CreatePen turns
' the current colour, dash style and width into a Pen.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class LineStyle
    Private lineColor As Color = Color.Empty
    Private lineDash As System.Drawing.Drawing2D.DashStyle = DashStyle.Solid
    Private isVisible As Boolean = True
    Private lineWidth As Single = 1
    Private owner As Control = Nothing

    Friend Sub New(ByVal bcntr As Control)
        owner = bcntr
    End Sub

    Public Function GetColor() As Color
        ' Color.Empty means no colour has been set, so the owner's current ForeColor is used. The
        ' line then follows later ForeColor changes.
        If lineColor.Equals(Color.Empty) Then
            Return owner.ForeColor
        End If
        Return lineColor
    End Function

    Public Sub SetColor(ByVal bcolor As Color)
        If Not lineColor.Equals(bcolor) Then
            lineColor = bcolor
            owner.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' True only after SetColor has stored a colour other than Color.Empty.
    ''' </summary>
    Private Function HasColor() As Boolean
        Return Not lineColor.Equals(Color.Empty)
    End Function

    Public Function GetVisible() As Boolean
        Return isVisible
    End Function

    Public Sub SetVisible(ByVal bswitch As Boolean)
        If isVisible <> bswitch Then
            isVisible = bswitch
            owner.Invalidate()
        End If
    End Sub

    Public Function GetDashStyle() As System.Drawing.Drawing2D.DashStyle
        Return lineDash
    End Function

    Public Sub SetDashStyle(ByVal bstyle As System.Drawing.Drawing2D.DashStyle)
        If lineDash <> bstyle Then
            lineDash = bstyle
            owner.Invalidate()
        End If
    End Sub

    Public Function GetWidth() As Single
        Return lineWidth
    End Function

    Public Sub SetWidth(ByVal bwidth As Single)

        ' Negative widths are stored as 0, so -2 becomes 0.
        If bwidth < 0 Then
            bwidth = 0
        End If

        ' The comparison uses the clamped value, so setting -1 when the width is already 0 causes
        ' no repaint.
        If lineWidth <> bwidth Then
            lineWidth = bwidth
            owner.Invalidate()
        End If
    End Sub

    Public Overrides Function ToString() As String
        Return "(" & Me.GetType().Name & ")"
    End Function

    ''' <summary>
    ''' Each call returns a new Pen, which the caller owns and should dispose. The colour comes from
    ''' GetColor, so the ForeColor fallback applies.
    ''' </summary>
    Public Function CreatePen() As Pen
        Dim dlgPen As New Pen(GetColor())
        dlgPen.DashStyle = lineDash
        dlgPen.Width = lineWidth
        Return dlgPen
    End Function
End Class
