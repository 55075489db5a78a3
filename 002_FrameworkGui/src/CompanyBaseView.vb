' Provides a base WinForms view that handles navigation, saving and deleting for Company records,
' with an optional Location record saved alongside. Change events arrive through NotifyChange and
' are routed by exact type to ChangeCompany or ChangeFilter. ChangeCompany stores the Company,
' rebinds each registered editor and raises CompanyChanged. Delete and both move methods load a
' neighbouring row by CompanyID and pass it through ChangeCompany. Save validates and writes the
' Company and then the Location, and the two validation steps share a single m_IsValid flag.
Imports System.ComponentModel

Imports Common
Imports Common.Business

Imports Database

Public Class CompanyBaseView
    Inherits BaseView

    ' ======================================================
    ' Declaration Region
    ' ======================================================

    Public Delegate Sub TaskDelegate()

#Region " Member Variables "
    ''' <summary>
    ''' Editors added here by derived views are rebound to each Company that ChangeCompany receives.
    ''' </summary>
    Dim m_Editors As List(Of IEditorControl)

    ''' <summary>
    ''' The constructor creates a starting Company, so MoveToNext and MoveToPrevious can read
    ''' CompanyID immediately.
    ''' </summary>
    Dim m_Company As Company = Nothing
    ''' <summary>
    ''' SaveLocation does nothing while this is Nothing; only derived code sets it.
    ''' </summary>
    Dim m_Location As Location = Nothing

    ''' <summary>
    ''' Overwritten by ValidateCompany and by ValidateLocation, so it reflects whichever ran last.
    ''' </summary>
    Dim m_IsValid As Boolean
    Dim m_Errors As String
    Dim m_Filter As String

#End Region

#Region " Events "

    Protected Event CompanyChanged As CompanyEventHandler

    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' Setting Cancel to True in a handler stops the save with an exception; with no handler, the
    ''' record passes.
    ''' </summary>
    Protected Event CompanyValidating As EventHandler(Of CancelEventArgs)
    Protected Event LocationValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Properties "

    <Browsable(False)>
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return Me.m_Editors
        End Get
    End Property

    <Browsable(False)>
    Protected Property Company() As Company
        Get
            Return Me.m_Company
        End Get
        Set(ByVal Value As Company)
            Me.m_Company = value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Location() As Location
        Get
            Return Me.m_Location
        End Get
        Set(ByVal Value As Location)
            Me.m_Location = value
        End Set
    End Property

    <Browsable(False)>
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            Me.m_IsValid = Value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal Value As String)
            Me.m_Filter = value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal Value As String)
            Me.m_Errors = value
        End Set
    End Property

#End Region

#Region " Constructors "
    Public Sub New()

        MyBase.New()

        ' Created before InitializeClass runs, so the initialisation code can see a Company.
        Me.m_Company = New Company()
        Me.m_Editors = New List(Of IEditorControl)

        Me.InitializeClass()

    End Sub

#End Region

#Region " Public Methods "
    Overridable Sub InitializeView()
    End Sub
#End Region

#Region " Private Methods "


    ''' <summary>
    ''' A failing editor is skipped silently; CompanyChanged is raised only after every editor has
    ''' been tried.
    ''' </summary>
    Private Sub ChangeCompany(ByVal sender As Object, ByVal e As CompanyEventArgs)

        Me.m_Company = e.Company

        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_Company)
            Catch ex As Exception
            End Try
        Next

        RaiseEvent CompanyChanged(sender, e)

    End Sub
    Private Sub ChangeLocation(ByVal sender As Object, ByVal e As LocationEventArgs)
        Me.m_Location = e.Location
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        Me.m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub

    ''' <summary>
    ''' GetType() Is compares exact types, so derived argument types fall through unhandled.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        If e.ObjectEventArgs.GetType() Is GetType(CompanyEventArgs) Then
            Me.ChangeCompany(sender, e.ObjectEventArgs)
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            Me.ChangeFilter(sender, e.ObjectEventArgs)
        End If

    End Sub

    Public Overrides Sub Delete()

        If Me.Company Is Nothing Then
            Return
        End If

        ' After confirmation, the record is deleted and the view advances using the ID of the
        ' removed record.
        If Me.ConfirmDelete() = System.Windows.Forms.DialogResult.Yes Then
            Dim _Facade As New CompanyFacade()
            _Facade.DeleteCompany(Me.Company.CompanyID)
            MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As DialogResult

        Dim message As String

        message = "You are about to delete this company from the database.  "
        message &= System.Environment.NewLine
        message &= "Are you sure that you want to do this?"

        Return MessageBox.Show(message, _
                        "Delete", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim _Facade As New CompanyFacade()
        Dim _Company As Company
        Dim _WhereClause As String

        ' With CompanyID 12, the clause reads the ID column followed by ">12"; the first returned
        ' row is shown.
        _WhereClause = Columns.Company.CompanyIDColumn & ">" & Me.Company.CompanyID.ToString()
        _Company = Nothing

        Try
            ' An empty result makes the (0) index throw ArgumentOutOfRangeException, which leaves
            ' _Company as Nothing; any other exception is reported and the method returns without
            ' changing the view.
            _Company = _Facade.GetCompanyListWhere(_WhereClause)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Company", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' When no higher row exists, a new blank Company is bound.
        If _Company Is Nothing Then _Company = New Company()
        Me.ChangeCompany(Nothing, New CompanyEventArgs(_Company))

    End Sub
    Public Overrides Sub MoveToPrevious()

        Dim _Facade As New CompanyFacade()
        Dim _Company As Company
        Dim _WhereClause As String

        ' Sorting by ID descending makes element (0) the nearest lower row; for CompanyID 12, rows
        ' 11, 9, … come back in that order.
        _WhereClause = Columns.Company.CompanyIDColumn & "<" & Me.Company.CompanyID.ToString() & " ORDER BY " & Columns.Company.CompanyIDColumn & " DESC"
        _Company = Nothing
        Try
            _Company = _Facade.GetCompanyListWhere(_WhereClause)(0)
        Catch ex As Exception
        End Try
        ' Any error, including finding no lower row, ends in a blank Company with no message.
        If _Company Is Nothing Then _Company = New Company()
        Me.ChangeCompany(Nothing, New CompanyEventArgs(_Company))

    End Sub


    ''' <summary>
    ''' Exceptions from validation or from the facade are caught here and shown to the user.
    ''' </summary>
    Public Overrides Sub Save()

        Try
            Me.SaveCompany()
        Catch ex As Exception
            MessageBox.Show( _
                            ex.Message, _
                            "Show Company", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try

    End Sub
    
    ''' <summary>
    ''' The Company is written before the Location, so a rejected Location leaves the Company
    ''' already saved.
    ''' </summary>
    Private Sub SaveCompany()

        If Me.m_Company Is Nothing Then Return

        Me.ValidateCompany()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & System.Environment.NewLine & Me.m_Errors)
        End If

        Dim _Facade As New Database.CompanyFacade()

        ' An ID above 0 selects update; otherwise the inserted row's ID is stored, so later saves
        ' update that row.
        If Me.m_Company.CompanyID > 0 Then
            _Facade.UpdateCompany(Me.m_Company)
        Else
            Me.m_Company.CompanyID = _Facade.InsertCompany(Me.m_Company)
        End If

        Me.SaveLocation()

    End Sub
    Private Sub SaveLocation()
        If Me.m_Location Is Nothing Then Return

        Me.ValidateLocation()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & System.Environment.NewLine & Me.m_Errors)
        End If

        Dim _Facade As New Database.LocationFacade()

        If Me.m_Location.LocationID > 0 Then
            _Facade.UpdateLocation(Me.m_Location)
        Else
            Me.m_Location.LocationID = _Facade.InsertLocation(Me.m_Location)
        End If

    End Sub
    ''' <summary>
    ''' Validity starts False after the event and becomes True only if no handler cancelled.
    ''' </summary>
    Private Sub ValidateCompany()

        Dim e As New CancelEventArgs(False)
        RaiseEvent CompanyValidating(Me, e)
        Me.m_IsValid = False
        If e.Cancel Then Return

        Me.m_IsValid = True

    End Sub
    Private Sub ValidateLocation()

        Dim e As New CancelEventArgs(False)
        RaiseEvent LocationValidating(Me, e)
        Me.m_IsValid = False
        If e.Cancel Then Return

        Me.m_IsValid = True

    End Sub

#End Region

End Class
