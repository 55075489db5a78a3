' Gives the licensing library fixed answers for this form. Every Boolean option returns False, the
' two Integer options return constants, and no assembly is supplied for embedded licenses.
Imports Manco.Licensing

Partial Friend NotInheritable Class MainForm
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements ILicenseKeyProvider

    ''' <summary>
    ''' Each getter returns a literal, so every instance and every read gives the same answer.
    ''' </summary>
    Public ReadOnly Property BypassExpirationCheck As Boolean Implements ILicenseKeyProvider.BypassExpirationCheck
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property UseMachineKeyStore As Boolean Implements ILicenseKeyProvider.UseMachineKeyStore
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property EmbeddedOnly As Boolean Implements ILicenseKeyProvider.EmbeddedOnly
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property BypassSignatureForEmbedded As Boolean Implements ILicenseKeyProvider.BypassSignatureForEmbedded
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The values 1 and 2 are handed over as they stand, and nothing in this class interprets them.
    ''' </summary>
    Public ReadOnly Property ServiceIndex As Integer Implements ILicenseKeyProvider.ServiceIndex
        Get
            Return 1
        End Get
    End Property

    Public ReadOnly Property ProtectedStorage As Integer Implements ILicenseKeyProvider.ProtectedStorage
        Get
            Return 2
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, so any caller reading this property gets a null reference and must cope
    ''' with it.
    ''' </summary>
    Public ReadOnly Property EmbeddedLicenseAssembly As System.Reflection.Assembly Implements ILicenseKeyProvider.EmbeddedLicenseAssembly
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property UseMachineProtectedStorage As Boolean Implements ILicenseKeyProvider.UseMachineProtectedStorage
        Get
            Return False
        End Get
    End Property
End Class
