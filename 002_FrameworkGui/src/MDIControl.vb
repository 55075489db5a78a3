' Base user control for MDI-hosted views and panes such as BaseView and BaseListPane. It declares
' a broad set of overridable command entry points for editing, formatting, files, printing,
' navigation and search, each empty here. A caller can therefore invoke any command on any derived
' control, and only controls that override a command react to it.
Imports Common.Object

Public Class MDIControl : Inherits UserControl

#Region "Member Variables"
    ''' <summary>
    ''' Backing field for HelpKeyword; it stays Nothing until something sets it.
    ''' </summary>
    Private m_HelpKeyword As String
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Declared Friend, so only code in this assembly can read or set the keyword.
    ''' </summary>
    Friend Property HelpKeyword() As String
        Get
            Return m_HelpKeyword
        End Get
        Set(ByVal Value As String)
            m_HelpKeyword = Value
        End Set
    End Property
#End Region

#Region "Construction And Initialization"

    Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' The base ignores the SQL text; what to run is left to an override.
    ''' </summary>
    Overridable Sub Reload(ByVal sql As String)
    End Sub
    Overridable Sub MoveToNext()

    End Sub
    Overridable Sub MoveToPrevious()

    End Sub
    Overridable Sub AlignCenter()

    End Sub
    Overridable Sub AlignJustify()

    End Sub
    Overridable Sub AlignLeft()

    End Sub
    Overridable Sub AlignRight()

    End Sub
    Overridable Sub Attach()

    End Sub
    Overridable Sub Bold()

    End Sub
    Overridable Sub Clear()

    End Sub
    Overridable Sub Search(ByVal Filter As String)

    End Sub
    Overridable Sub Copy()

    End Sub
    Overridable Sub Cut()

    End Sub
    Overridable Sub Delete()

    End Sub
    Overridable Sub Italic()

    End Sub
    Overridable Sub OpenFile(ByVal FileName As String)

    End Sub
    Overridable Sub Options()

    End Sub
    Overridable Sub PageSetup()

    End Sub
    Overridable Sub Paste()

    End Sub
    Overridable Sub Print()

    End Sub
    Overridable Sub PrintPreview()

    End Sub
    Overridable Sub Redo()

    End Sub
    Overridable Sub Save()

    End Sub
    Overridable Sub SaveAs(ByVal FileName As String)

    End Sub
    Overridable Sub SelectAll()

    End Sub
    Overridable Sub Underline()

    End Sub
    Overridable Sub Undo()

    End Sub
    Overridable Sub Create(ByVal Item As IApplicationItem)

    End Sub
    Overridable Sub ApplyStyle(ByVal FontName As String, ByVal FontColor As System.Drawing.Color, ByVal FontSize As Integer)

    End Sub
    Overridable Sub Export()

    End Sub
    ''' <summary>
    ''' Panes override it to rebind from their record. It shadows Control.Refresh, which Mono also calls
    ''' when a modal window disables the pane, so that call stays a repaint.
    ''' </summary>
    Overridable Shadows Sub Refresh()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' It has the sender/EventArgs shape, so it can be attached as a handler for events carrying
    ''' ChangeEventArgs; the base does nothing with them.
    ''' </summary>
    Overridable Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

    End Sub
#End Region

End Class
