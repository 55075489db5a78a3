' Holds one country record for an editing view, with an optional district and location, and
' deletes, navigates and saves them through the database facades. NotifyChange routes incoming
' country and filter changes into private Change methods. Those methods store the new value,
' rebind every registered editor and re-raise the change to subclasses. Navigation picks a
' neighbouring country by ID and sends it down the same change path. Save validates and writes the
' country, then the district, then the location; each step has a Validating event, and cancelling
' it stops the chain with an error message.
Imports System.ComponentModel
Imports System.Windows.Forms

Imports Database
Imports Common
Imports Common.Business

Public Class CountryBaseView
  Inherits BaseView

  ' Private Variables
  Private m_Editors As List(Of IEditorControl)
  ''' <summary>
  ''' Starts as a blank Country from the constructor, so navigation and delete can read its
  ''' CountryID before any record is loaded.
  ''' </summary>
  Private m_Country As Business.Country = Nothing
  ''' <summary>
  ''' District and location start as Nothing, and SaveDistrict and SaveLocation skip them until a
  ''' value is assigned.
  ''' </summary>
  Private m_District As Business.District = Nothing
  Private m_Location As Business.Location = Nothing
  ''' <summary>
  ''' The Validate methods set this to False, then to True only when no handler cancels.
  ''' </summary>
  Private m_IsValid As Boolean
  ''' <summary>
  ''' Appended to the failure message when a Validating handler cancels. Inside this class only the
  ''' Errors setter writes it.
  ''' </summary>
  Private m_Errors As String
  Private m_Filter As String

  Public Sub New()
    MyBase.New()

    m_Country = New Country()
    m_Editors = New List(Of IEditorControl)

    InitializeClass()
  End Sub

#Region "Protected Events"
  Protected Event CountryChanged As CountryEventHandler
  Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
  Protected Event CountryValidating As EventHandler(Of CancelEventArgs)
  Protected Event DistrictValidating As EventHandler(Of CancelEventArgs)
  Protected Event LocationValidating As EventHandler(Of CancelEventArgs)
#End Region

#Region "Protected Properties"
  <Browsable(False)> _
  Protected ReadOnly Property Editors() As List(Of IEditorControl)
    Get
      Return m_Editors
    End Get
  End Property
  <Browsable(False)> _
  Protected Property Country() As Country
    Get
      Return m_Country
    End Get
    Set(ByVal value As Country)
      m_Country = value
    End Set
  End Property
  <Browsable(False)> _
  Protected Property District() As District
    Get
      Return m_District
    End Get
    Set(ByVal value As District)
      m_District = value
    End Set
  End Property
  <Browsable(False)> _
  Protected Shadows Property Location() As Location
    Get
      Return m_Location
    End Get
    Set(ByVal value As Location)
      m_Location = value
    End Set
  End Property
  <Browsable(False)> _
  Public Property IsValid() As Boolean
    Get
      Return m_IsValid
    End Get
    Set(ByVal value As Boolean)
      m_IsValid = value
    End Set
  End Property
  <Browsable(False)> _
  Protected Property Filter() As String
    Get
      Return m_Filter
    End Get
    Set(ByVal value As String)
      m_Filter = value
    End Set
  End Property
  <Browsable(False)> _
  Protected Property Errors() As String
    Get
      Return m_Errors
    End Get
    Set(ByVal value As String)
      m_Errors = value
    End Set
  End Property
#End Region

#Region "Public Methods"
  Public Overridable Sub InitializeView()
  End Sub
#End Region

#Region "Private Change Methods"
  ''' <summary>
  ''' Editors are bound before CountryChanged is raised, so subscribers find the controls already
  ''' showing the new country. Each bind has its own Try, so one failing editor does not stop the
  ''' others.
  ''' </summary>
  Private Sub ChangeCountry(ByVal sender As Object, ByVal e As CountryEventArgs)
    m_Country = e.Country
    For Each editor As IEditorControl In m_Editors
      Try
        editor.Databind(m_Country)
      Catch ex As Exception
      End Try
    Next
    RaiseEvent CountryChanged(sender, e)
  End Sub
  Private Sub ChangeDistrict(ByVal sender As Object, ByVal e As DistrictEventArgs)
    m_District = e.District
  End Sub
  Private Sub ChangeLocation(ByVal sender As Object, ByVal e As LocationEventArgs)
    m_Location = e.Location
  End Sub
  Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
    m_Filter = CStr(e.Filter)
    RaiseEvent FilterChanged(sender, e)
  End Sub
#End Region

#Region "Public NotifyChange And Task Methods"
  Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
    ' The type test is exact, so a subclass of CountryEventArgs or FilterEventArgs matches neither
    ' branch, and any other change is ignored.
    If e.ObjectEventArgs.GetType Is GetType(CountryEventArgs) Then
      ChangeCountry(sender, CType(e.ObjectEventArgs, CountryEventArgs))
    ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
      ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
    End If
  End Sub
  Public Overrides Sub Delete()
    If Country Is Nothing Then : Return : End If
    If ConfirmDelete() = DialogResult.Yes Then
      Dim database As New CountryFacade()
      database.DeleteCountry(Country.CountryID)
      ' Country still carries the deleted ID here. The view therefore moves to the first record
      ' above it, or to a blank country when none is found.
      MoveToNext()
    End If
  End Sub
  Private Function ConfirmDelete() As DialogResult
    Dim message As String = "You are about to delete this country from the database.  " + Environment.NewLine + "Are you sure that you want to do this?"
    Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
  End Function
  Public Overrides Sub MoveToNext()
    Dim database As New CountryFacade()
    Dim whereClause As String
    Dim foundCountry As Business.Country

    ' For current ID 5 this gives the ID column followed by >5, and the first row the facade
    ' returns becomes the new record.
    whereClause = Columns.Country.CountryIDColumn + ">" + Country.CountryID.ToString
    foundCountry = Nothing
    Try
      ' An ArgumentOutOfRangeException from the index hits the empty handler and leaves
      ' foundCountry Nothing, so the view falls through to a blank country. Any other error is
      ' shown, and the current country is kept.
      foundCountry = database.GetCountryListWhere(whereClause)(0)
    Catch ex As ArgumentOutOfRangeException
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Show Country", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return
    End Try
    If foundCountry Is Nothing Then : foundCountry = New Business.Country() : End If
    ChangeCountry(Nothing, New CountryEventArgs(foundCountry))
  End Sub
  Public Overrides Sub MoveToPrevious()
    Dim database As New CountryFacade()
    Dim whereClause As String
    Dim foundCountry As Business.Country

    ' Descending order makes the first row the nearest lower ID. From ID 5 it picks 4 if that
    ' exists, otherwise 3, and so on.
    whereClause = Columns.Country.CountryIDColumn + "<" + Country.CountryID.ToString & " ORDER BY " & Columns.Country.CountryIDColumn & " DESC"
    foundCountry = Nothing
    Try
      ' Every exception is swallowed here, so both an empty result and a database error move the
      ' view to a blank country.
      foundCountry = database.GetCountryListWhere(whereClause)(0)
    Catch ex As Exception
    End Try

    If foundCountry Is Nothing Then : foundCountry = New Business.Country() : End If
    ChangeCountry(Nothing, New CountryEventArgs(foundCountry))
  End Sub
  Public Overrides Sub Save()
    Try
      SaveCountry()
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Show Country", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region

#Region "Private Save Methods"
  Private Sub SaveCountry()
    If m_Country Is Nothing Then : Return : End If
    ValidateCountry()
    If m_IsValid = False Then
      Throw New Exception(String.Concat("An error occured while attempting to save information!", Environment.NewLine, m_Errors))
    End If

    Dim database As New CountryFacade()

    ' An ID above zero updates the existing row. Otherwise the ID returned by the insert is
    ' written back, so a new country inserted as 12 is updated as 12 on the next Save.
    If m_Country.CountryID > 0 Then
      database.UpdateCountry(m_Country)
    Else
      m_Country.CountryID = database.InsertCountry(m_Country)
    End If
    ' Runs only after the country is written. If the district or location then fails validation,
    ' the exception escapes while the country row stays saved.
    SaveDistrict()
    SaveLocation()
  End Sub
  Private Sub SaveDistrict()
    If m_District Is Nothing Then : Return : End If

    ValidateDistrict()
    If m_IsValid = False Then
      Throw New Exception(String.Concat("An error occured while attempting to save information!", Environment.NewLine, m_Errors))
    End If

    Dim database As New DistrictFacade()

    If m_District.DistrictID > 0 Then
      database.UpdateDistrict(m_District)
    Else
      m_District.DistrictID = database.InsertDistrict(m_District)
    End If
  End Sub
  Private Sub SaveLocation()
    If m_Location Is Nothing Then : Return : End If

    ValidateLocation()
    If m_IsValid = False Then
      Throw New Exception(String.Concat("An error occured while attempting to save information!", Environment.NewLine, m_Errors))
    End If

    Dim database As New LocationFacade()

    If m_Location.LocationID > 0 Then
      database.UpdateLocation(m_Location)
    Else
      m_Location.LocationID = database.InsertLocation(m_Location)
    End If
  End Sub
#End Region

#Region "Private Validate Methods"
  Private Sub ValidateCountry()
    Dim e As New CancelEventArgs(False)
    ' Handlers run before m_IsValid is reset, so anything a handler writes to IsValid is
    ' overwritten and only e.Cancel decides the result.
    RaiseEvent CountryValidating(Me, e)
    ' A cancelled event leaves m_IsValid False, so the save stops; the handler may fill
    ' Errors for the message.
    m_IsValid = False
    If e.Cancel = True Then : Return : End If
    m_IsValid = True
  End Sub
  Private Sub ValidateDistrict()
    Dim e As New CancelEventArgs(False)
    RaiseEvent DistrictValidating(Me, e)
    m_IsValid = False
    If e.Cancel = True Then : Return : End If
    m_IsValid = True
  End Sub
  Private Sub ValidateLocation()
    Dim e As New CancelEventArgs(False)
    RaiseEvent LocationValidating(Me, e)
    m_IsValid = False
    If e.Cancel = True Then : Return : End If
    m_IsValid = True
  End Sub
#End Region

  Public Delegate Sub TaskDelegate()

End Class
