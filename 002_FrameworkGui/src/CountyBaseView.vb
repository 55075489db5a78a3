' Holds one county record for an editing view, plus an optional company, and deletes, navigates
' and saves them through the database facades. NotifyChange sends county and filter changes to
' private Change methods. Those methods store the value, rebind the registered editors and
' re-raise the change for subclasses. Save validates and writes the county first and then the
' company; cancelling either Validating event throws, and the message is shown to the user.
Imports System.ComponentModel
Imports System.Windows.Forms

Imports Database
Imports Common
Imports Common.Business

Public Class CountyBaseView
  Inherits BaseView

  ' Private Variables
  Private m_Editors As List(Of IEditorControl)
  ''' <summary>
  ''' Created blank in the constructor so MoveToNext, MoveToPrevious and Delete can read CountyID
  ''' before any record is loaded.
  ''' </summary>
  Private m_County As Business.County = Nothing
  ''' <summary>
  ''' Stays Nothing until assigned, and while it is Nothing SaveCompany does nothing.
  ''' </summary>
  Private m_Company As Business.Company = Nothing
  ''' <summary>
  ''' The Validate methods set this to False, then to True only when no handler cancels.
  ''' </summary>
  Private m_IsValid As Boolean
  Private m_Errors As String
  Private m_Filter As String

  Public Sub New()
    MyBase.New()

    m_County = New County()
    m_Editors = New List(Of IEditorControl)

    InitializeClass()
  End Sub

#Region "Protected Events"
  Protected Event CountyChanged As CountyEventHandler
  Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
  Protected Event CountyValidating As EventHandler(Of CancelEventArgs)
  Protected Event CompanyValidating As EventHandler(Of CancelEventArgs)
#End Region

#Region "Protected Properties"
  <Browsable(False)> _
  Protected ReadOnly Property Editors() As List(Of IEditorControl)
    Get
      Return m_Editors
    End Get
  End Property
  <Browsable(False)> _
  Protected Property County() As County
    Get
      Return m_County
    End Get
    Set(ByVal value As County)
      m_County = value
    End Set
  End Property
  <Browsable(False)> _
  Protected Property Company() As Company
    Get
      Return m_Company
    End Get
    Set(ByVal value As Company)
      m_Company = value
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
  ''' Binding happens before CountyChanged is raised, and each editor's failure is swallowed
  ''' separately so the remaining editors still bind.
  ''' </summary>
  Private Sub ChangeCounty(ByVal sender As Object, ByVal e As CountyEventArgs)
    m_County = e.County
    For Each editor As IEditorControl In m_Editors
      Try
        editor.Databind(m_County)
      Catch ex As Exception
      End Try
    Next
    RaiseEvent CountyChanged(sender, e)
  End Sub
  Private Sub ChangeCompany(ByVal sender As Object, ByVal e As CompanyEventArgs)
    m_Company = e.Company
  End Sub
  Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
    m_Filter = CStr(e.Filter)
    RaiseEvent FilterChanged(sender, e)
  End Sub
#End Region

#Region "Public NotifyChange And Task Methods"
  Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
    ' GetType Is compares exact types, so derived argument types fall through both branches and
    ' are ignored.
    If e.ObjectEventArgs.GetType Is GetType(CountyEventArgs) Then
      ChangeCounty(sender, CType(e.ObjectEventArgs, CountyEventArgs))
    ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
      ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
    End If
  End Sub
  Public Overrides Sub Delete()
    If County Is Nothing Then : Return : End If
    If ConfirmDelete() = DialogResult.Yes Then
      Dim database As New CountyFacade()
      database.DeleteCounty(County.CountyID)
      ' The deleted county's ID is still current, so navigation lands on the next higher ID or on
      ' a blank county.
      MoveToNext()
    End If
  End Sub
  Private Function ConfirmDelete() As DialogResult
    Dim message As String = "You are about to delete this county from the database.  " + Environment.NewLine + "Are you sure that you want to do this?"
    Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
  End Function
  Public Overrides Sub MoveToNext()
    Dim database As New CountyFacade()
    Dim whereClause As String
    Dim foundCounty As Business.County

    ' With current ID 7 the condition reads the ID column followed by >7, and item (0) of the
    ' result is taken as the next county.
    whereClause = Columns.County.CountyIDColumn + ">" + County.CountyID.ToString
    foundCounty = Nothing
    Try
      ' An ArgumentOutOfRangeException is dropped, so the view shows a blank county. Other
      ' exceptions are reported, and the method returns without changing the current county.
      foundCounty = database.GetCountyListWhere(whereClause)(0)
    Catch ex As ArgumentOutOfRangeException
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Show County", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return
    End Try
    If foundCounty Is Nothing Then : foundCounty = New Business.County() : End If
    ChangeCounty(Nothing, New CountyEventArgs(foundCounty))
  End Sub
  Public Overrides Sub MoveToPrevious()
    Dim database As New CountyFacade()
    Dim whereClause As String
    Dim foundCounty As Business.County

    ' Sorting descending puts the closest lower ID first, so from 7 it picks 6 if present.
    whereClause = Columns.County.CountyIDColumn + "<" + County.CountyID.ToString & " ORDER BY " & Columns.County.CountyIDColumn & " DESC"
    foundCounty = Nothing
    Try
      ' All failures, including database errors, are silently turned into a move to a blank
      ' county.
      foundCounty = database.GetCountyListWhere(whereClause)(0)
    Catch ex As Exception
    End Try

    If foundCounty Is Nothing Then : foundCounty = New Business.County() : End If
    ChangeCounty(Nothing, New CountyEventArgs(foundCounty))
  End Sub
  Public Overrides Sub Save()
    Try
      SaveCounty()
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Show County", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region

#Region "Private Save Methods"
  Private Sub SaveCounty()
    If m_County Is Nothing Then : Return : End If
    ValidateCounty()
    If m_IsValid = False Then
      Throw New Exception(String.Concat("An error occured while attempting to save information!", Environment.NewLine, m_Errors))
    End If

    Dim database As New CountyFacade()

    ' A positive ID means update. Otherwise the insert's returned ID is stored, so a repeated Save
    ' updates the same row instead of inserting it twice.
    If m_County.CountyID > 0 Then
      database.UpdateCounty(m_County)
    Else
      m_County.CountyID = database.InsertCounty(m_County)
    End If
    ' Called only after the county is written. A company that fails validation throws after the
    ' county is already saved.
    SaveCompany()
  End Sub
  Private Sub SaveCompany()
    If m_Company Is Nothing Then : Return : End If

    ValidateCompany()
    If m_IsValid = False Then
      Throw New Exception(String.Concat("An error occured while attempting to save information!", Environment.NewLine, m_Errors))
    End If

    Dim database As New CompanyFacade()

    If m_Company.CompanyID > 0 Then
      database.UpdateCompany(m_Company)
    Else
      m_Company.CompanyID = database.InsertCompany(m_Company)
    End If
  End Sub
#End Region

#Region "Private Validate Methods"
  Private Sub ValidateCounty()
    Dim e As New CancelEventArgs(False)
    ' IsValid is reset after handlers return, so a handler can only block the save by setting
    ' e.Cancel.
    RaiseEvent CountyValidating(Me, e)
    ' A cancelled event leaves m_IsValid False, which blocks the save; the cancelling handler
    ' may fill Errors.
    m_IsValid = False
    If e.Cancel = True Then : Return : End If
    m_IsValid = True
  End Sub
  Private Sub ValidateCompany()
    Dim e As New CancelEventArgs(False)
    RaiseEvent CompanyValidating(Me, e)
    m_IsValid = False
    If e.Cancel = True Then : Return : End If
    m_IsValid = True
  End Sub
#End Region

  Public Delegate Sub TaskDelegate()

End Class
