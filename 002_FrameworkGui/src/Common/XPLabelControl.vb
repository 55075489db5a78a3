Imports System.ComponentModel

Namespace Global.Common

    ''' <summary>
    ''' The frame shared by XPTextBoxLabel, XPNumericLabel, XPDatePickerLabel and XPComboLabel: a
    ''' caption and one editor control, inside a one-pixel border in BorderColor. Text is the
    ''' editor's text, so a host reads what was typed.
    ''' </summary>
    <ToolboxItem(False)> _
    Public MustInherit Class XPLabelControl
        Inherits UserControl
        Implements IEditControl

#Region "Fields"
        ''' <summary>
        ''' The caption label is created and owned here; the editor comes from the subclass.
        ''' </summary>
        Private ReadOnly m_Caption As New System.Windows.Forms.Label()
        Private ReadOnly m_EditControl As Control
        ''' <summary>
        ''' Top is the default, so a new control shows its caption above the editor.
        ''' </summary>
        Private m_Orientation As LabelOrientation = LabelOrientation.Top
        Private m_BorderColor As Color = SystemColors.ActiveBorder
#End Region

#Region "Construction"
        ''' <summary>
        ''' Protected, so only a subclass chooses the editor; each passes a new control and reads it
        ''' back through EditControl.
        ''' </summary>
        Protected Sub New(ByVal editControl As Control)
            MyBase.New()
            m_EditControl = editControl
            ' Layout is suspended while the children are docked and the caption is placed, then
            ' resumed without forcing an immediate layout pass.
            Me.SuspendLayout()
            ' AutoSize is off, so the width or height set by ArrangeCaption holds.
            m_Caption.AutoSize = False
            m_Caption.TextAlign = ContentAlignment.MiddleLeft
            m_Caption.BackColor = Color.Transparent
            editControl.Dock = DockStyle.Fill
            ' The one-pixel padding keeps the docked children clear of the border that OnPaint
            ' draws around the editor.
            Me.Padding = New Padding(1)
            ' The caption is added last, so it docks before the editor fills what is left.
            Me.Controls.Add(editControl)
            Me.Controls.Add(m_Caption)
            ' The caption is sized once here because OnResize may not run before the control is
            ' first shown.
            Me.ArrangeCaption()
            Me.ResumeLayout(False)
        End Sub
#End Region

#Region "Properties"
        Protected ReadOnly Property EditControl() As Control
            Get
                Return m_EditControl
            End Get
        End Property

        <Category("Appearance")> _
        Public Property Label() As String
            Get
                Return m_Caption.Text
            End Get
            Set(ByVal value As String)
                m_Caption.Text = value
            End Set
        End Property

        <Category("Appearance")> _
        Public Property LabelFont() As Font
            Get
                Return m_Caption.Font
            End Get
            Set(ByVal value As Font)
                m_Caption.Font = value
                ' In the top orientation the caption height is derived from the font, so a new
                ' font needs a new height.
                Me.ArrangeCaption()
            End Set
        End Property

        <Category("Appearance")> _
        Public Property LabelForeColor() As Color
            Get
                Return m_Caption.ForeColor
            End Get
            Set(ByVal value As Color)
                m_Caption.ForeColor = value
            End Set
        End Property

        <Category("Appearance")> _
        Public Property BorderColor() As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                m_BorderColor = value
                Me.Invalidate()
            End Set
        End Property

        <Category("Appearance")> _
        Public Property LabelOrientation() As LabelOrientation
            Get
                Return m_Orientation
            End Get
            Set(ByVal value As LabelOrientation)
                m_Orientation = value
                Me.ArrangeCaption()
            End Set
        End Property

        <Browsable(True)> _
        Public Overrides Property Text() As String
            Get
                Return m_EditControl.Text
            End Get
            Set(ByVal value As String)
                m_EditControl.Text = value
            End Set
        End Property
#End Region

#Region "Layout And Painting"
        Private Sub ArrangeCaption()
            ' Beside the editor, the caption takes a third of the width but at least 60 pixels:
            ' 300 wide gives 100, 150 wide gives 60. Above the editor, it takes the font height
            ' plus 4: a 13-pixel font gives 17.
            Select Case m_Orientation
                Case LabelOrientation.Left, LabelOrientation.Horizontal
                    m_Caption.Dock = DockStyle.Left
                    m_Caption.Width = Math.Max(60, Me.Width \ 3)
                Case Else
                    m_Caption.Dock = DockStyle.Top
                    m_Caption.Height = m_Caption.Font.Height + 4
            End Select
        End Sub

        ''' <summary>
        ''' Rearranged on each resize because a side caption's width follows the control's width.
        ''' </summary>
        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Me.ArrangeCaption()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' The editor's bounds grown by one pixel fall inside the padding. For example, an
            ' editor at (1,18) sized 98x20 gives (0,17) sized 100x22, drawn as 99x21 because
            ' DrawRectangle's outline covers width+1 pixels.
            Dim r As Rectangle = m_EditControl.Bounds
            r.Inflate(1, 1)
            Using p As New Pen(m_BorderColor)
                e.Graphics.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
            End Using
        End Sub
#End Region

#Region "IEditControl"
        ''' <summary>
        ''' Editors without a clipboard of their own go through the editor's text.
        ''' </summary>
        Public Overridable Sub Cut() Implements IEditControl.Cut
            ' Only copies: the editor keeps its text unless a subclass overrides this.
            Me.Copy()
        End Sub

        Public Overridable Sub Copy() Implements IEditControl.Copy
            ' Empty text is skipped because Clipboard.SetText throws for an empty string.
            If m_EditControl.Text.Length > 0 Then Clipboard.SetText(m_EditControl.Text)
        End Sub

        Public Overridable Sub Paste() Implements IEditControl.Paste
            ' Replaces the editor's whole text instead of inserting at a caret; ContainsText keeps
            ' a clipboard without text from clearing the editor.
            If Clipboard.ContainsText() Then m_EditControl.Text = Clipboard.GetText()
        End Sub
#End Region

    End Class

End Namespace
