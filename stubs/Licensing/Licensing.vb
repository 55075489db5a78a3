' Stand-in for Manco.Licensing, the licensing library the main window names in its
' LicenseProvider attribute. This stand-in grants no licence to anyone: GetLicense always refuses,
' so System.ComponentModel.LicenseManager.Validate throws a LicenseException for every type and
' instance. No key, file, setting, key provider or date changes that. A License can only be
' created inside this assembly, and nothing here creates one.

Imports System.ComponentModel
Imports System.Reflection

Namespace Manco.Licensing

    ''' <summary>The licence provider; it refuses every request.</summary>
    Public Class LicenseProvider
        Inherits System.ComponentModel.LicenseProvider

        ''' <summary>
        ''' Refuses: returns Nothing, which LicenseManager.Validate turns into a LicenseException.
        ''' </summary>
        Public Overrides Function GetLicense(ByVal context As LicenseContext, ByVal type As Type, _
                                             ByVal instance As Object, ByVal allowExceptions As Boolean) As System.ComponentModel.License
            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' A licence with the members the main window and the unlock dialog read. None is ever
    ''' granted; should one exist, it reports itself expired and not valid, and an unlock key given
    ''' to it is only stored.
    ''' </summary>
    Public NotInheritable Class License
        Inherits System.ComponentModel.License

        Private _callingAssembly As Assembly
        Private _licensedAssembly As Assembly
        Private _unlockKey As String = String.Empty

        Friend Sub New()
        End Sub

        Public Overrides ReadOnly Property LicenseKey() As String
            Get
                Return String.Empty
            End Get
        End Property

        Public Property CallingAssembly() As Assembly
            Get
                Return _callingAssembly
            End Get
            Set(ByVal value As Assembly)
                _callingAssembly = value
            End Set
        End Property

        Public Property LicensedAssembly() As Assembly
            Get
                Return _licensedAssembly
            End Get
            Set(ByVal value As Assembly)
                _licensedAssembly = value
            End Set
        End Property

        Public ReadOnly Property IsExpired() As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property IsEvaluation() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function IsValid() As Boolean
            Return False
        End Function

        ''' <summary>Only stored; it validates nothing.</summary>
        Public Property UnlockKey() As String
            Get
                Return _unlockKey
            End Get
            Set(ByVal value As String)
                _unlockKey = value
            End Set
        End Property

        Public ReadOnly Property DaysLeft() As TimeSpan
            Get
                Return TimeSpan.Zero
            End Get
        End Property

        Public Overrides Sub Dispose()
        End Sub

    End Class

    ''' <summary>What a licensed class supplies to the provider (the main window implements it).</summary>
    Public Interface ILicenseKeyProvider
        ReadOnly Property LicenseParameters() As String
        ReadOnly Property LicenseKey() As String
        ReadOnly Property LicenseFileName() As String
        ReadOnly Property BypassExpirationCheck() As Boolean
        ReadOnly Property UseMachineKeyStore() As Boolean
        ReadOnly Property EmbeddedOnly() As Boolean
        ReadOnly Property BypassSignatureForEmbedded() As Boolean
        ReadOnly Property UseMachineProtectedStorage() As Boolean
        ReadOnly Property ServiceIndex() As Integer
        ReadOnly Property ProtectedStorage() As Integer
        ReadOnly Property EmbeddedLicenseAssembly() As Assembly
    End Interface

End Namespace
