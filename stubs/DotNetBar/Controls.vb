' Stand-in for DevComponents.DotNetBar.Controls (ComboBoxEx, ProgressBarX, Slider) and
' DevComponents.Editors (ComboItem): a ComboBox that draws its items' text itself (as an
' owner-drawn list needs), a ProgressBar, and a label beside a TrackBar.

Namespace DevComponents.DotNetBar.Controls

    ''' <summary>A ComboBox; when owner-drawn it writes each item's display text.</summary>
    Public Class ComboBoxEx
        Inherits ComboBox

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, _
                    TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            End If
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub

    End Class

    ''' <summary>A ProgressBar; TextVisible is only held.</summary>
    Public Class ProgressBarX
        Inherits ProgressBar

        Private _textVisible As Boolean

        Public Property TextVisible() As Boolean
            Get
                Return _textVisible
            End Get
            Set(ByVal value As Boolean)
                _textVisible = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A label (Text, LabelWidth wide) beside a TrackBar from 0 to 100. Value holds what it is
    ''' given; the track shows it within its range. ValueChanged is raised whenever Value changes,
    ''' by code or by moving the track.
    ''' </summary>
    Public Class Slider
        Inherits Control

        Private Const TrackMinimum As Integer = 0
        Private Const TrackMaximum As Integer = 100

        Private ReadOnly _label As New Label()
        Private ReadOnly _track As New TrackBar()
        Private _value As Integer
        Private _updating As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            _label.Dock = DockStyle.Left
            _label.TextAlign = ContentAlignment.MiddleLeft
            _track.Dock = DockStyle.Fill
            _track.AutoSize = False
            _track.TickStyle = TickStyle.None
            _track.Minimum = TrackMinimum
            _track.Maximum = TrackMaximum
            AddHandler _track.ValueChanged, AddressOf OnTrackValueChanged
            Me.Controls.Add(_track)
            Me.Controls.Add(_label)
        End Sub

        Public Property LabelWidth() As Integer
            Get
                Return _label.Width
            End Get
            Set(ByVal value As Integer)
                _label.Width = value
            End Set
        End Property

        Public Property Value() As Integer
            Get
                Return _value
            End Get
            Set(ByVal value As Integer)
                If value = _value Then Return
                _value = value
                _updating = True
                Try
                    _track.Value = Math.Max(TrackMinimum, Math.Min(TrackMaximum, value))
                Finally
                    _updating = False
                End Try
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _label.Text = Text
        End Sub

        Private Sub OnTrackValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _updating Then Return
            Value = _track.Value
        End Sub

    End Class

End Namespace

Namespace DevComponents.Editors

    ''' <summary>An entry of a ComboBoxEx; its Text is what the list shows.</summary>
    Public Class ComboItem

        Private _text As String = String.Empty
        Private _image As Image
        Private _tag As Object

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
            End Set
        End Property

        Public Property Tag() As Object
            Get
                Return _tag
            End Get
            Set(ByVal value As Object)
                _tag = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _text
        End Function

    End Class

End Namespace
