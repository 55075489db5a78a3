Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Design

Namespace Global.Common.Forms.Designers

    ''' <summary>
    ''' Designer of a control without a visible border of its own: it draws outlines around the control
    ''' on the design surface. Derived adorners paint with these pens in OnPaintAdornments.
    ''' </summary>
    Friend Class BorderAdornerBase
        Inherits ControlDesigner

        ''' <summary>
        ''' The dashed pen of the outer border.
        ''' </summary>
        Protected Function GetDashedPen() As Pen
            Dim dashed As New Pen(SystemColors.ControlDarkDark)
            dashed.DashStyle = DashStyle.Dash
            Return dashed
        End Function

        ''' <summary>
        ''' The solid pen of the inner bounds.
        ''' </summary>
        Protected Function GetSolidPen() As Pen
            Return New Pen(SystemColors.ControlDark)
        End Function

    End Class

End Namespace
