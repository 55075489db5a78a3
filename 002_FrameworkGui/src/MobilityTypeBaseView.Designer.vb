Partial Public Class MobilityTypeBaseView
    Inherits Framework.Gui.BaseView
End Class
