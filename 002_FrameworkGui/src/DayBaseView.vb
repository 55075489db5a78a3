' Holds one day record for an editing view and deletes, navigates and saves it through DayFacade.
' NotifyChange passes day and filter changes to private Change methods. Those methods store the
' value, rebind the registered editors and re-raise the change for subclasses. Save runs the
' DayValidating event first, and a cancelled validation becomes an exception shown in a message
' box.
Imports System.ComponentModel
Imports System.Windows.Forms

Imports Database
Imports Common
Imports Common.Business

Public Class DayBaseView
  Inherits BaseView

  ' Private Variables
  Private m_Editors As List(Of IEditorControl)
  ''' <summary>
  ''' Starts as a blank Day so navigation and delete can read DayID before any record arrives.
  ''' </summary>
  Private m_Day As Business.Day = Nothing
  ''' <summary>
  ''' ValidateDay sets this to False, then to True only when no handler cancels.
  ''' </summary>
  Private m_IsValid As Boolean
  ''' <summary>
  ''' Added to the save failure message; only the Errors setter writes it in this class.
  ''' </summary>
  Private m_Errors As String
  Private m_Filter As String

  Public Sub New()
    MyBase.New()

    m_Day = New Business.Day()
    m_Editors = New List(Of IEditorControl)

    InitializeClass()
  End Sub

#Region "Protected Events"
  Protected Event DayChanged As DayEventHandler
  Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
  Protected Event DayValidating As EventHandler(Of CancelEventArgs)
#End Region

#Region "Protected Properties"
  <Browsable(False)> _
  Protected ReadOnly Property Editors() As List(Of IEditorControl)
    Get
      Return m_Editors
    End Get
  End Property
  <Browsable(False)> _
  Protected Property Day() As Business.Day
    Get
      Return m_Day
    End Get
    Set(ByVal value As Business.Day)
      m_Day = value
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
  ''' Every editor is rebound before DayChanged fires, and a failing editor is skipped without
  ''' stopping the loop.
  ''' </summary>
  Private Sub ChangeDay(ByVal sender As Object, ByVal e As DayEventArgs)
    m_Day = e.Day
    For Each editor As IEditorControl In m_Editors
      Try
        editor.Databind(m_Day)
      Catch ex As Exception
      End Try
    Next
    RaiseEvent DayChanged(sender, e)
  End Sub
  Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
    m_Filter = CStr(e.Filter)
    RaiseEvent FilterChanged(sender, e)
  End Sub
#End Region

#Region "Public NotifyChange And Task Methods"
  Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
    ' Only these exact argument types are handled, and anything else passed in is ignored.
    If e.ObjectEventArgs.GetType Is GetType(DayEventArgs) Then
      ChangeDay(sender, CType(e.ObjectEventArgs, DayEventArgs))
    ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
      ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
    End If
  End Sub
  Public Overrides Sub Delete()
    If Day Is Nothing Then : Return : End If
    If ConfirmDelete() = DialogResult.Yes Then
      Dim database As New DayFacade()
      database.DeleteDay(Day.DayID)
      ' DayID still holds the deleted ID, so the view moves to the next higher day or to a blank
      ' one.
      MoveToNext()
    End If
  End Sub
  Private Function ConfirmDelete() As DialogResult
    Dim message As String = "You are about to delete this day from the database.  " + Environment.NewLine + "Are you sure that you want to do this?"
    Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
  End Function
  Public Overrides Sub MoveToNext()
    Dim database As New DayFacade()
    Dim whereClause As String
    Dim foundDay As Business.Day

    ' From DayID 3 the condition is the ID column followed by >3, and the first returned row
    ' becomes current.
    whereClause = Columns.Day.DayIDColumn + ">" + Day.DayID.ToString
    foundDay = Nothing
    Try
      ' An ArgumentOutOfRangeException leaves foundDay Nothing, so a blank day is shown. Other
      ' errors are reported, and the current day stays.
      foundDay = database.GetDayListWhere(whereClause)(0)
    Catch ex As ArgumentOutOfRangeException
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Show Day", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Return
    End Try
    If foundDay Is Nothing Then : foundDay = New Business.Day() : End If
    ChangeDay(Nothing, New DayEventArgs(foundDay))
  End Sub
  Public Overrides Sub MoveToPrevious()
    Dim database As New DayFacade()
    Dim whereClause As String
    Dim foundDay As Business.Day

    ' Descending order puts the nearest lower ID first, so from 3 it picks 2 when present.
    whereClause = Columns.Day.DayIDColumn + "<" + Day.DayID.ToString & " ORDER BY " & Columns.Day.DayIDColumn & " DESC"
    foundDay = Nothing
    Try
      ' Any exception here is swallowed and ends in a blank day.
      foundDay = database.GetDayListWhere(whereClause)(0)
    Catch ex As Exception
    End Try

    If foundDay Is Nothing Then : foundDay = New Business.Day() : End If
    ChangeDay(Nothing, New DayEventArgs(foundDay))
  End Sub
  Public Overrides Sub Save()
    Try
      SaveDay()
    Catch ex As Exception
      MessageBox.Show(ex.Message, "Show Day", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region

#Region "Private Save Methods"
  Private Sub SaveDay()
    If m_Day Is Nothing Then : Return : End If
    ValidateDay()
    If m_IsValid = False Then
      Throw New Exception(String.Concat("An error occured while attempting to save information!", Environment.NewLine, m_Errors))
    End If

    Dim database As New DayFacade()

    ' A new day with ID 0 is inserted, and its returned ID is kept, so the next Save updates that
    ' row.
    If m_Day.DayID > 0 Then
      database.UpdateDay(m_Day)
    Else
      m_Day.DayID = database.InsertDay(m_Day)
    End If
  End Sub
#End Region

#Region "Private Validate Methods"
  Private Sub ValidateDay()
    Dim e As New CancelEventArgs(False)
    ' Handlers run before the reset below, so only e.Cancel, not IsValid, decides the outcome.
    RaiseEvent DayValidating(Me, e)
    ' A cancelled event leaves m_IsValid False, so the save stops before anything is
    ' written.
    m_IsValid = False
    If e.Cancel = True Then : Return : End If
    m_IsValid = True
  End Sub
#End Region

  Public Delegate Sub TaskDelegate()

End Class
