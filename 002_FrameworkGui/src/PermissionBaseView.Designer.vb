Partial Public Class PermissionBaseView
    Inherits Framework.Gui.BaseView
End Class
