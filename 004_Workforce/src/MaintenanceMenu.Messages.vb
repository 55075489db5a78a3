Namespace Global.Common

    ''' <summary>
    ''' Texts of the data maintenance commands (MaintenanceMenu's Reset items). Their wording is not
    ''' in the sources, so each text is its own name, as StringTable gives each id its own number.
    ''' </summary>
    Friend NotInheritable Class Message

        Public Const UpdateComplete As String = "UpdateComplete"
        Public Const ResetAnnualTitle As String = "ResetAnnualTitle"
        Public Const DataAction2 As String = "DataAction2"
        Public Const DataAction1 As String = "DataAction1"

    End Class

End Namespace

Namespace Global.Framework

    ''' <summary>
    ''' Captions shared by the message boxes.
    ''' </summary>
    Friend NotInheritable Class Message

        Public Const InformationDialogCaption As String = "InformationDialogCaption"

    End Class

End Namespace
