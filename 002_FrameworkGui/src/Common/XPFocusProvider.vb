Imports System.ComponentModel

Namespace Global.Common

    ''' <summary>
    ''' Colours a control's background while it has the focus, and restores it on leaving.
    ''' </summary>
    Public Class XPFocusProvider
        Inherits Component

        ''' <summary>
        ''' Holds the colour each registered control takes on entering; a control is a key here
        ''' exactly while its Enter and Leave handlers are attached.
        ''' </summary>
        Private ReadOnly m_Colors As New Dictionary(Of Control, Color)
        ''' <summary>
        ''' Holds each control's BackColor as it was at its latest Enter, which Leave restores.
        ''' </summary>
        Private ReadOnly m_Saved As New Dictionary(Of Control, Color)

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            ' Adds the component to a container such as a form's components, which then disposes
            ' it with the form.
            MyClass.New()
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Sets the colour control takes on entering; Color.Empty stops the colouring.
        ''' </summary>
        Public Sub SetColor2(ByVal control As Control, ByVal color As Color)
            ' Detaching first means a repeat call never attaches the handlers twice, and
            ' Color.Empty leaves the control detached.
            RemoveHandler control.Enter, AddressOf Control_Enter
            RemoveHandler control.Leave, AddressOf Control_Leave
            m_Colors.Remove(control)
            If color.IsEmpty Then Return
            m_Colors(control) = color
            AddHandler control.Enter, AddressOf Control_Enter
            AddHandler control.Leave, AddressOf Control_Leave
        End Sub

        Private Sub Control_Enter(ByVal sender As Object, ByVal e As EventArgs)
            Dim c As Control = CType(sender, Control)
            ' The colour is saved on every entry, so a BackColor changed while the control was
            ' unfocused is what Leave restores.
            m_Saved(c) = c.BackColor
            c.BackColor = m_Colors(c)
        End Sub

        Private Sub Control_Leave(ByVal sender As Object, ByVal e As EventArgs)
            Dim c As Control = CType(sender, Control)
            ' A Leave without a prior Enter finds no saved colour and leaves BackColor alone.
            If m_Saved.ContainsKey(c) Then c.BackColor = m_Saved(c)
        End Sub

    End Class

End Namespace
