Namespace Global.Common

    ''' <summary>
    ''' Holds a view's ManagedPanels and shows one of them at a time, filling the manager.
    ''' </summary>
    Public Class PanelManager
        Inherits Panel

        Private m_SelectedPanel As ManagedPanel

        ''' <summary>
        ''' The ManagedPanels in the order they were added.
        ''' </summary>
        Public ReadOnly Property Panels() As List(Of ManagedPanel)
            Get
                Dim list As New List(Of ManagedPanel)
                For Each c As Control In Me.Controls
                    If TypeOf c Is ManagedPanel Then list.Add(CType(c, ManagedPanel))
                Next
                Return list
            End Get
        End Property

        Public Property SelectedPanel() As ManagedPanel
            Get
                Return m_SelectedPanel
            End Get
            Set(ByVal value As ManagedPanel)
                m_SelectedPanel = value
                For Each p As ManagedPanel In Me.Panels
                    p.Visible = p Is value
                Next
            End Set
        End Property

        ''' <summary>
        ''' -1 when no panel is shown; an index outside the panels is ignored.
        ''' </summary>
        Public Property SelectedIndex() As Integer
            Get
                Return Me.Panels.IndexOf(m_SelectedPanel)
            End Get
            Set(ByVal value As Integer)
                Dim list As List(Of ManagedPanel) = Me.Panels
                If value >= 0 AndAlso value < list.Count Then Me.SelectedPanel = list(value)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ManagedPanel Then
                e.Control.Dock = DockStyle.Fill
                If m_SelectedPanel Is Nothing Then
                    m_SelectedPanel = CType(e.Control, ManagedPanel)
                Else
                    e.Control.Visible = False
                End If
            End If
        End Sub

    End Class

    ''' <summary>
    ''' One page of a PanelManager; Text is its title.
    ''' </summary>
    Public Class ManagedPanel
        Inherits Panel

        <System.ComponentModel.Browsable(True)> _
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

    End Class

End Namespace
