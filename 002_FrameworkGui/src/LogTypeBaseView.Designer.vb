Partial Public Class LogTypeBaseView
    Inherits Framework.Gui.BaseView
End Class
