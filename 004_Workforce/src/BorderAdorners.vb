' Designer adorners that paint outlines over two custom controls at design time. Each one binds to
' its control in Initialize by casting the base class's Control, and its paint override draws on
' top of the base adornments using pens from BorderAdornerBase.
Imports Common.Forms
Imports Common.Forms.Designers
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design.Serialization

Imports Framework

Friend Class RectangleBorderAdorner
    Inherits BorderAdornerBase

    Private hostControl As RectangleControl

    Public Sub New()
    End Sub

    Public Overrides Sub Initialize(ByVal component As IComponent)
        MyBase.Initialize(component)
        ' The cast throws InvalidCastException unless the designed control is a RectangleControl,
        ' and OnPaintAdornments depends on this field being set here.
        hostControl = CType(Me.Control, RectangleControl)
    End Sub

    Protected Overrides Sub OnPaintAdornments(ByVal pe As PaintEventArgs)
        MyBase.OnPaintAdornments(pe)
        ' Width - 1 and Height - 1 keep the right and bottom edges on the last visible pixel, so a
        ' control 100 pixels wide gets an outline from x 0 to 99.
        pe.Graphics.DrawRectangle(GetDashedPen(), 0, 0, hostControl.Width - 1, hostControl.Height - 1)
        pe.Graphics.DrawRectangle(GetSolidPen(), hostControl.GetInnerBounds())
    End Sub
End Class

Friend Class BorderAdorner
    Inherits BorderAdornerBase

    Private lineControl As SeparatorLine

    Public Sub New()
    End Sub

    Public Overrides Sub Initialize(ByVal component As IComponent)
        MyBase.Initialize(component)
        ' The cast throws InvalidCastException unless the designed control is a SeparatorLine.
        lineControl = CType(Me.Control, SeparatorLine)
    End Sub

    Protected Overrides Sub OnPaintAdornments(ByVal pe As PaintEventArgs)
        MyBase.OnPaintAdornments(pe)
        pe.Graphics.DrawRectangle(GetDashedPen(), 0, 0, lineControl.Width - 1, lineControl.Height - 1)
    End Sub
End Class
