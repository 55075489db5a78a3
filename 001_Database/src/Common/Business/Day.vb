' Holds one day record for an employee: the worked value, overtime, and the IDs of its employee,
' status, weekday and week. The four related objects load lazily. When a getter finds its field
' Nothing, it asks the matching facade for rows with that ID and keeps the first, querying only
' for IDs above zero. Once loaded, an object is kept, so changing an ID property later does not
' refresh it unless the related property is also set. Save, Delete and Update only raise the
' Create, Remove and Edit events for attached handlers to act on.
Imports DisplayMember = System.ComponentModel.DisplayNameAttribute
Imports System.ComponentModel
Imports System
Imports System.Runtime.Serialization.Formatters.Binary
Imports Database

Namespace Common.Business
	''' <summary>
    ''' The Day business object.
	''' </summary>
	<Serializable()> _
	Public Class Day

		Private m_DayID As Integer = -1
		Private m_EmployeeID As Integer = 0
		Private m_Overtime As Double = 0
		''' <summary>
		''' A default Day starts with StatusID 10 rather than 0, so its Status getter queries for
		''' status 10 instead of returning Nothing.
		''' </summary>
		Private m_StatusID As Integer = 10
		Private m_Value As Double = 0
		Private m_WeekDayID As Integer = 0
		Private m_WeekID As Integer = 0
		''' <summary>
		''' Caches for the lazily loaded related objects. Nothing means either not loaded yet or not
		''' found, and both cases trigger a new query on the next get.
		''' </summary>
		Private m_Employee As Employee
		Private m_Status As Status
		Private m_WeekDay As WeekDay
		Private m_Week As Week

		#Region "Events"
		Public Event Create As DayEventHandler
		Public Event Remove As DayEventHandler
		Public Event Edit As DayEventHandler
		#End Region

		#Region "Constructors"
		''' <summary>
		''' Default Constructor.
		''' </summary>
		Public Sub New()
            InitializeClass()

		End Sub
		''' <summary>
		''' Constructor.
		''' </summary>
		Public Sub New(ByVal DayID As Integer, ByVal EmployeeID As Integer, ByVal Overtime As Double, ByVal StatusID As Integer, ByVal Value As Double, ByVal WeekDayID As Integer, ByVal WeekID As Integer)
			m_DayID = DayID
			m_EmployeeID = EmployeeID
			m_Overtime = Overtime
			m_StatusID = StatusID
			m_Value = Value
			m_WeekDayID = WeekDayID
			m_WeekID = WeekID

		End Sub
		''' <summary>
		''' Constructor using Schema.
		''' </summary>
		Public Sub New(ByVal row As Schema.DayRow)
			m_DayID = row.DayID
			m_EmployeeID = row.EmployeeID
			m_Overtime = row.Overtime
			m_StatusID = row.StatusID
			m_Value = row.Value
			m_WeekDayID = row.WeekDayID
			m_WeekID = row.WeekID

		End Sub
		#End Region

		#Region "Properties"
		Public Property DayID() As Integer
			Get
				Return m_DayID
			End Get
			Set(ByVal Value As Integer)
				m_DayID = Value
			End Set
		End Property
		
		Public Property EmployeeID() As Integer
			Get
				Return m_EmployeeID
			End Get
			Set(ByVal Value As Integer)
				m_EmployeeID = Value
			End Set
		End Property
		
		Public Property Overtime() As Double
			Get
				Return m_Overtime
			End Get
			Set(ByVal Value As Double)
				m_Overtime = Value
			End Set
		End Property
		
		Public Property StatusID() As Integer
			Get
				Return m_StatusID
			End Get
			Set(ByVal Value As Integer)
				m_StatusID = Value
			End Set
		End Property
		
		Public Property Value() As Double
			Get
				Return m_Value
			End Get
			Set(ByVal Value As Double)
				m_Value = Value
			End Set
		End Property
		
		Public Property WeekDayID() As Integer
			Get
				Return m_WeekDayID
			End Get
			Set(ByVal Value As Integer)
				m_WeekDayID = Value
			End Set
		End Property
		
		Public Property WeekID() As Integer
			Get
				Return m_WeekID
			End Get
			Set(ByVal Value As Integer)
				m_WeekID = Value
			End Set
		End Property
		#End Region

        #Region "Add Relationship Properties"

        ''' <summary>
        ''' Assigning here bypasses the lookup and does not change EmployeeID, so the two can
        ''' disagree.
        ''' </summary>
        Public Property Employee() As Employee
            Get
                ' When the lookup finds nothing the field stays Nothing, so every later get
                ' repeats the query.
                If m_Employee Is Nothing Then LazyLoadEmployee()
                Return m_Employee
            End Get
            Set(ByVal Value As Employee)
                m_Employee = Value
            End Set
        End Property
        Public Property Status() As Status
            Get
                If m_Status Is Nothing Then LazyLoadStatus()
                Return m_Status
            End Get
            Set(ByVal Value As Status)
                m_Status = Value
            End Set
        End Property
        Public Property WeekDay() As WeekDay
            Get
                If m_WeekDay Is Nothing Then LazyLoadWeekDay()
                Return m_WeekDay
            End Get
            Set(ByVal Value As WeekDay)
                m_WeekDay = Value
            End Set
        End Property
        Public Property Week() As Week
            Get
                If m_Week Is Nothing Then LazyLoadWeek()
                Return m_Week
            End Get
            Set(ByVal Value As Week)
                m_Week = Value
            End Set
        End Property
        #End Region

		''' <summary>
		''' A custom method to initialize this class.
		''' </summary>
		Private Sub InitializeClass()
		End Sub

		''' <summary>
		''' Saves a Day.
		''' </summary>
		Public Sub Save()
			RaiseEvent Create(Me, New DayEventArgs(Me))
		End Sub
		''' <summary>
		''' Deletes a Day.
		''' </summary>
		Public Sub Delete()
			RaiseEvent Remove(Me, New DayEventArgs(Me))
		End Sub
		''' <summary>
		''' Updates a Day.
		''' </summary>
		Public Sub Update()
			RaiseEvent Edit(Me, New DayEventArgs(Me))
		End Sub

        #Region "Add Relationship Private Methods"
	''' <summary>
	''' Skipped for an EmployeeID of 0 or below, which the default constructor leaves at 0, so an
	''' unset Day returns Nothing without querying.
	''' </summary>
	Private Sub LazyLoadEmployee()
		' The first matching row is taken. With no matching row the property stays
		' Nothing.
		If m_EmployeeID > 0 Then
			Dim facade As EmployeeFacade = New EmployeeFacade()
			' For EmployeeID 12 the filter passed to the facade is "[EmployeeID]=12".
			Dim criteria As String = "[EmployeeID]=" & m_EmployeeID.ToString()
			m_Employee = System.Linq.Enumerable.FirstOrDefault(facade.GetEmployeeListWhere(criteria))
		End If
	End Sub
	''' <summary>
	''' Same pattern as LazyLoadEmployee, keyed on StatusID; a StatusID of 0 or less makes no query
	''' and leaves Status Nothing.
	''' </summary>
	Private Sub LazyLoadStatus()
		If m_StatusID > 0 Then
			Dim facade As StatusFacade = New StatusFacade()
			Dim criteria As String = "[StatusID]=" & m_StatusID.ToString()
			m_Status = System.Linq.Enumerable.FirstOrDefault(facade.GetStatusListWhere(criteria))
		End If
	End Sub
	''' <summary>
	''' WeekDayID defaults to 0, so WeekDay stays Nothing until a row or caller supplies a positive
	''' ID.
	''' </summary>
	Private Sub LazyLoadWeekDay()
		If m_WeekDayID > 0 Then
			Dim facade As WeekDayFacade = New WeekDayFacade()
			Dim criteria As String = "[WeekDayID]=" & m_WeekDayID.ToString()
			m_WeekDay = System.Linq.Enumerable.FirstOrDefault(facade.GetWeekDayListWhere(criteria))
		End If
	End Sub
	''' <summary>
	''' Filters on [WeekID]; if several rows match, FirstOrDefault keeps whichever one the facade
	''' returns first.
	''' </summary>
	Private Sub LazyLoadWeek()
		If m_WeekID > 0 Then
			Dim facade As WeekFacade = New WeekFacade()
			Dim criteria As String = "[WeekID]=" & m_WeekID.ToString()
			m_Week = System.Linq.Enumerable.FirstOrDefault(facade.GetWeekListWhere(criteria))
		End If
	End Sub
        #End Region

		''' <summary>
		''' A custom method to output the state of this object.
		''' </summary>
		Public Overrides Function ToString() As String
			Try
				Dim builder As New System.Text.StringBuilder()
				' Builds "Name=value::" pairs; a fresh Day gives
				' "DayID=-1::EmployeeID=0::Overtime=0::StatusID=10::Value=0::WeekDayID=0::WeekID=0::".
				builder.Append("DayID=" & DayID.ToString & "::")
				builder.Append("EmployeeID=" & EmployeeID.ToString & "::")
				builder.Append("Overtime=" & Overtime.ToString & "::")
				builder.Append("StatusID=" & StatusID.ToString & "::")
				builder.Append("Value=" & Value.ToString & "::")
				builder.Append("WeekDayID=" & WeekDayID.ToString & "::")
				builder.Append("WeekID=" & WeekID.ToString & "::")
				Return builder.ToString()
			Catch ex As Exception
				Return ""
			End Try
		End Function

	End Class
End Namespace
