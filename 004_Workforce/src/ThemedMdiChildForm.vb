''' <summary>
''' Form for MDI children: attaching to a MainForm parent calls SetMenuItemsEnabled(True), and
''' closing the last child calls it with False. It keeps a caption string and a ready flag for
''' derived forms, and relays change notifications through the Changed event, which derived classes
''' fire via RaiseChanged.
''' </summary>
Friend Class ThemedMdiChildForm
    Implements IThemeAware, IValueConsumer

    ''' <summary>
    ''' Keeps outside code from creating a child without a parent form.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Any exception, including an InvalidCastException when the parent is not a MainForm, is
    ''' swallowed, so construction succeeds even if setup stops partway.
    ''' </summary>
    Public Sub New(ByVal mdi As Form)
        MyBase.New()
        Try
            initializeComponent()
            Me.Text = String.Empty
            Me.MdiParent = mdi
            CType(Me.MdiParent, MainForm).SetMenuItemsEnabled(True)
        Catch ex As Exception

        End Try
    End Sub
#Region " Properties Declarations "
    Protected Event userChanged As EventHandler
    Private username As String = String.Empty
    ''' <summary>
    ''' Starts False; only SetReady changes it, and IsReady reports it.
    ''' </summary>
    Private LogOnStatus As Boolean = False
#End Region

    ''' <summary>
    ''' Backed by the username field, not by the form's Text.
    ''' </summary>
    Protected Property Caption() As String
        Get
            Return username
        End Get
        Set(ByVal value As String)
            username = value
        End Set
    End Property

#Region " Method Definitions"
    Protected Function IsReady() As Boolean
        Return LogOnStatus
    End Function

    Protected Sub SetReady(ByVal state As Boolean)
        Me.LogOnStatus = state
    End Sub
#End Region

#Region " Class Event Handlers "
    Private Sub ThemedMdiChildForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' This undoes the enabling in the constructor once no other child form is open. If the
            ' parent is missing or is not a MainForm, the resulting exception is ignored.
            Dim otherOpen As Boolean = False
            ' MdiChildren still lists this form while it is closing, which is why it is skipped.
            For Each child As Form In Me.MdiParent.MdiChildren
                If child IsNot Me Then otherOpen = True
            Next
            If Not otherOpen Then CType(Me.MdiParent, MainForm).SetMenuItemsEnabled(False)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Friend Sub NoOp01()
    End Sub

    Friend Sub NoOp02()
    End Sub

    Friend Sub NoOp03()
    End Sub

    Friend Sub NoOp04()
    End Sub

    Friend Sub NoOp05()
    End Sub

    Friend Sub NoOp06()
    End Sub

    Friend Sub NoOp07()
    End Sub

    Public Sub NoOp08()
    End Sub

    Friend Sub NoOp09(ByVal info As String)
    End Sub

    Friend Sub NoOp10()
    End Sub

    Friend Sub NoOp11()
    End Sub

    Friend Sub NoOp12()
    End Sub

    Friend Sub NoOp13()
    End Sub

    Friend Sub NoOp14()
    End Sub

    Friend Sub NoOp15(Optional ByVal reason As String = "")
    End Sub

    Friend Sub NoOp16()
    End Sub

    Friend Sub NoOp17()
    End Sub

    Friend Sub NoOp18()
    End Sub

    Friend Sub NoOp19()
    End Sub

    Friend Sub NoOp20()
    End Sub

    Friend Sub NoOp21()
    End Sub

    Friend Sub NoOp22()
    End Sub

    Friend Sub NoOp23(Optional ByVal reason As String = "")
    End Sub

    Friend Sub NoOp24()
    End Sub

    Friend Sub NoOp25()
    End Sub

    Friend Sub NoOp26()
    End Sub

    Friend Function NoOp27(ByVal thisCode As String) As Boolean

    End Function

    Friend Sub NoOp28(ByVal thisCode As String)
    End Sub

    Friend Sub NoOp29(ByVal criteria As String, ByVal id As Color, ByVal owner As Integer)

    End Sub

    Friend Sub NoOp30()
    End Sub

    Public Sub ApplyValue(ByVal record As INamedValue) Implements IValueConsumer.ApplyValue

    End Sub

    ''' <summary>
    ''' Visual Basic lets only the declaring class raise an event, so derived forms call this to
    ''' fire Changed.
    ''' </summary>
    Protected Sub RaiseChanged(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
        RaiseEvent Changed(sender, e)
    End Sub

#Region " Events Handlers for forms within Core business application "
    ''' <summary>
    ''' The handler signature comes from the ChangedHandler delegate declared on IChangeSource.
    ''' </summary>
    Friend Event Changed As IChangeSource.ChangedHandler
#End Region
End Class
