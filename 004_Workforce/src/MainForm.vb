' Main window that builds its designer controls and then validates a license through the component
' model's LicenseManager, ending the process if either step throws; disposing releases the
' designer container and the license.
Imports DevComponents.DotNetBar
Imports Manco.Licensing
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.LicenseProvider(GetType(LicenseProvider))> _
Partial Friend NotInheritable Class MainForm
    Inherits Office2007Form
    Implements ILicenseKeyProvider

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer


#End Region
#Region "Licensing"

    Private _license As License

    Public Sub New()
        MyBase.New()

        ' Any exception here, including one from InitializeComponent, runs End, so no half-built
        ' form survives.
        Try
            InitializeComponent()
            ' Validate throws a LicenseException when no valid license is granted, which the Catch
            ' below handles.
            _license = CType(System.ComponentModel.LicenseManager.Validate(GetType(MainForm), Me), License)
            _license.CallingAssembly = Reflection.Assembly.GetCallingAssembly
            _license.LicensedAssembly = Reflection.Assembly.GetExecutingAssembly()

        Catch ex As Exception
            End
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
            If _license IsNot Nothing Then
                _license.Dispose()
                ' Clearing the field makes a repeated Dispose skip the license.
                _license = Nothing
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region
    Private Shared _singleInstanceMutex As Mutex

End Class
