Namespace Global.Common

    ''' <summary>
    ''' Texts of the data maintenance commands (MaintenanceMenu's Reset items).
    ''' </summary>
    Friend NotInheritable Class Message

        Public Const UpdateComplete As String = "The update is complete."
        Public Const ResetAnnualTitle As String = "Reset Accrual Taken"
        Public Const DataAction2 As String = "The hours taken of every annual accrual will be set to zero."
        Public Const DataAction1 As String = "Do you want to continue?"

    End Class

End Namespace

Namespace Global.Framework

    ''' <summary>
    ''' Captions shared by the message boxes.
    ''' </summary>
    Friend NotInheritable Class Message

        Public Const InformationDialogCaption As String = "Information"

    End Class

End Namespace
