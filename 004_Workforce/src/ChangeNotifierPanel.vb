' Keeps a multicast list of change handlers that other code adds and removes, and that subclasses
' fire through OnChanged with a ChangeEventArgs. Adding and removing lock on the instance.
' OnChanged reads the list once before invoking it, so a concurrent removal cannot null it between
' the check and the call. On load the font is fixed to 20-pixel bold Tahoma, legacy scaling is
' ignored, and UpdateTaggedVisibility shows marked children only while a theme is active.
Imports System.Runtime.CompilerServices
Imports Framework.Gui

Partial Friend Class ChangeNotifierPanel

    Private changeHandlers As ChangeHandler

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Friend Delegate Sub ChangeHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)

    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub AddChangeHandler(ByVal handler As ChangeHandler)
        changeHandlers = CType([Delegate].Combine(changeHandlers, handler), ChangeHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)> _
    Friend Sub RemoveChangeHandler(ByVal handler As ChangeHandler)
        changeHandlers = CType([Delegate].Remove(changeHandlers, handler), ChangeHandler)
    End Sub

    <System.ComponentModel.Localizable(False)> _
    Public Overrides Property Font() As System.Drawing.Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            MyBase.Font = value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
    End Sub

    Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
    End Sub

    Protected Sub UpdateTaggedVisibility()
        ' Only direct children are checked; nested controls keep their visibility.
        For Each c As Control In Me.Controls
            Dim o As Object = c.Tag

            If Not o Is Nothing AndAlso o.ToString = "IMAGEAFTERSKINCHANGE" Then
                c.Visible = Not ThemePalette.GetThemeName() Is Nothing
            End If
        Next
    End Sub

    Protected Sub OnChanged(ByVal sender As Object, ByVal e As ChangeEventArgs)
        Dim handler As ChangeHandler = changeHandlers
        If handler IsNot Nothing Then
            handler.Invoke(sender, e)
        End If
    End Sub

End Class
