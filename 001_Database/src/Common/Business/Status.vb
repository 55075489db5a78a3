' Represents one status record: an ID, a name, three integer components named Red, Green and Blue,
' and a link to a status type by ID. The status type object is fetched on first read when its ID
' is above zero. The Days and Employees lists, by contrast, are queried afresh on every read
' through their facades, filtered on StatusID. Each list field is also overwritten by its
' Order...By method and walked by its RemoveAll and UpdateAll methods. The status itself is saved,
' deleted and updated only by raising Create, Remove and Edit.
Imports System.Text
Imports System.Xml.Serialization

Namespace Common.Business
#Region " Status "
<System.Serializable()> Public Class Status

	' **************************************************************************
	' Generated on: 12/15/2008 10:51:17 AM
	' Created Manually on: 1/13/2009
	' **************************************************************************

	' Data Stuff
	Private m_StatusID As Integer = -1
	''' <summary>
	''' Red, Green and Blue are plain integers with no range check; any value passes through the
	''' constructors and setters unchanged.
	''' </summary>
	Private m_Blue As Integer = 0
	Private m_Green As Integer = 0
	Private m_Name As string = "--"
	Private m_Red As Integer = 0
	''' <summary>
	''' 0 means no status type; LazyLoadStatusType does nothing unless this is above zero.
	''' </summary>
	Private m_StatusTypeID As Integer = 0

	' Reference
	Private m_StatusType As StatusType

	' Lazy Loaded
	Private m_DayProxy As List(Of Day) = Nothing
	''' <summary>
	''' Every constructor replaces both Nothing values with empty lists, so the bulk methods can run
	''' before any load.
	''' </summary>
	Private m_EmployeeProxy As List(Of Employee) = Nothing

#Region " Constructors "
		Public Sub New()

			' Initialize data
			InitializeClass()

			' Create lazy loads
			m_DayProxy = New List(Of Day)
			m_EmployeeProxy = New List(Of Employee)

		End Sub

        ''' <summary>
        ''' The parameter order is StatusID, Blue, Green, Name, Red, StatusTypeID, not Red first, so
        ''' positional calls must follow it.
        ''' </summary>
        Public Sub New(ByVal StatusID As Integer, ByVal Blue As Integer, ByVal Green As Integer, ByVal Name As String, ByVal Red As Integer, ByVal StatusTypeID As Integer)

			' Recieve values by param
			Me.m_StatusID = StatusID
			Me.m_Blue = Blue
			Me.m_Green = Green
			Me.m_Name = Name
			Me.m_Red = Red
			Me.m_StatusTypeID = StatusTypeID

			' Create lazy loads
			m_DayProxy = New List(Of Day)
			m_EmployeeProxy = New List(Of Employee)

		End Sub

        Public Sub New(ByVal row As Schema.StatusRow)

            ' Recieve values by row
            Me.m_StatusID = row.StatusID
            Me.m_Blue = row.Blue
            Me.m_Green = row.Green
            Me.m_Name = row.Name
            Me.m_Red = row.Red
            Me.m_StatusTypeID = row.StatusTypeID

			' Create lazy loads
			m_DayProxy = New List(Of Day)
			m_EmployeeProxy = New List(Of Employee)

		End Sub
#End Region

#Region " Properties "
        Public Property StatusID() As Integer
            Get
                Return Me.m_StatusID
            End Get
            Set(ByVal Value As Integer)
                Me.m_StatusID = Value
            End Set
        End Property

        Public Property Blue() As Integer
            Get
                Return Me.m_Blue
            End Get
            Set(ByVal Value As Integer)
                Me.m_Blue = Value
            End Set
        End Property

        Public Property Green() As Integer
            Get
                Return Me.m_Green
            End Get
            Set(ByVal Value As Integer)
                Me.m_Green = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.m_Name
            End Get
            Set(ByVal Value As String)
                Me.m_Name = Value
            End Set
        End Property

        Public Property Red() As Integer
            Get
                Return Me.m_Red
            End Get
            Set(ByVal Value As Integer)
                Me.m_Red = Value
            End Set
        End Property

        Public Property StatusTypeID() As Integer
            Get
                Return Me.m_StatusTypeID
            End Get
            Set(ByVal Value As Integer)
                Me.m_StatusTypeID = Value
            End Set
        End Property

#End Region

#Region " Lazy Loads "

	Public Property StatusType() As StatusType
		Get

			' Fetched only while Nothing; a missing row or an ID of 0 leaves it Nothing, so each
			' later read tries again. Changing StatusTypeID after a fetch keeps the old object.
			If m_StatusType Is Nothing Then
				LazyLoadStatusType()
			End If
			Return m_StatusType

		End Get
		Set(ByVal Value As StatusType)
			m_StatusType = value
		End Set
	End Property

		''' <summary>
		''' Each read runs a new query on "[StatusID]=n" and replaces the held list; with the
		''' default ID -1 that is "[StatusID]=-1".
		''' </summary>
		Public Property Days() As List(Of Day)
			Get

                Dim objDayFacade As Database.DayFacade = New Database.DayFacade
                Dim strWhere As String = "[StatusID]=" & m_StatusID.ToString()
                m_DayProxy = objDayFacade.GetDayListWhere(strWhere)
                Return m_DayProxy

			End Get
			Set(ByVal Value As List(Of Day))
				m_DayProxy = value
			End Set
        End Property



		''' <summary>
		''' Uses the same pattern as Days but with EmployeeFacade; the two lists are loaded and held
		''' independently.
		''' </summary>
		Public Property Employees() As List(Of Employee)
			Get

                Dim objEmployeeFacade As Database.EmployeeFacade = New Database.EmployeeFacade
                Dim strWhere As String = "[StatusID]=" & m_StatusID.ToString()
                m_EmployeeProxy = objEmployeeFacade.GetEmployeeListWhere(strWhere)
                Return m_EmployeeProxy

			End Get
			Set(ByVal Value As List(Of Employee))
				m_EmployeeProxy = value
			End Set
        End Property

#End Region

#Region " Lazy Load Methods "

#End Region

#Region " Events "

        Public Event Create As StatusEventHandler
        Public Event Remove As StatusEventHandler
        Public Event Edit As StatusEventHandler

#End Region

#Region " Initialize "

		Private Sub InitializeClass()

		End Sub

#End Region

#Region " Order By "

		''' <summary>
		''' Strips the column name to letters, digits, underscores, brackets and dots, and picks
		''' DESC only for a trimmed, case-insensitive DESC. For ID 2, column "DayID" and "Desc", the
		''' filter is "[StatusID]=2 ORDER BY DayID DESC".
		''' </summary>
		Public Function OrderDaysBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Day)

            Dim objDayFacade As Database.DayFacade = New Database.DayFacade
            Dim strWhere As String = ""
            Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\.]", "")
            Dim strDirection As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            strWhere = "[StatusID]=" & m_StatusID.ToString() & " ORDER BY " & strColumn & " " & strDirection

            m_DayProxy = objDayFacade.GetDayListWhere(strWhere)
            Return m_DayProxy

		End Function

		''' <summary>
		''' Builds the same clause for employees; ID 2 with column "Name" and Nothing as direction
		''' gives "[StatusID]=2 ORDER BY Name ASC".
		''' </summary>
		Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)

            Dim objEmployeeFacade As Database.EmployeeFacade = New Database.EmployeeFacade
            Dim strWhere As String = ""
            Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\.]", "")
            Dim strDirection As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            strWhere = "[StatusID]=" & m_StatusID.ToString() & " ORDER BY " & strColumn & " " & strDirection

            m_EmployeeProxy = objEmployeeFacade.GetEmployeeListWhere(strWhere)
            Return m_EmployeeProxy

		End Function


#End Region

#Region " CRUDE "

		''' <summary>
		''' No storage happens here: Create carries this object in StatusEventArgs, and only
		''' subscribers act on it.
		''' </summary>
		Public Sub Save()
			RaiseEvent Create(Me, New StatusEventArgs(Me))
        End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New StatusEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New StatusEventArgs(Me))
		End Sub

#End Region

#Region " Proxy Stuff "


        ''' <summary>
        ''' Matches an event-handler signature, so it can be wired to an event that passes
        ''' DayEventArgs; it inserts e.Day.
        ''' </summary>
        Public Sub CreateDay(ByVal sender As Object, ByVal e As DayEventArgs)

            Dim objDayFacade As Database.DayFacade = New Database.DayFacade
            objDayFacade.InsertDay(e.Day)

        End Sub

        ''' <summary>
        ''' Only o.DayID is used for the delete.
        ''' </summary>
        Public Sub RemoveDay(ByVal o As Day)

            Dim objDayFacade As Database.DayFacade = New Database.DayFacade
            objDayFacade.DeleteDay(o.DayID)

        End Sub

        ''' <summary>
        ''' Acts on the held day list only; after construction that list is empty, so read Days or
        ''' call OrderDaysBy first.
        ''' </summary>
        Public Sub RemoveAllDays()
            m_DayProxy.ForEach(AddressOf RemoveDay)
        End Sub

        Public Sub UpdateDay(ByVal o As Day)

            Dim objDayFacade As Database.DayFacade = New Database.DayFacade
            objDayFacade.UpdateDay(o)

        End Sub

        Public Sub UpdateAllDays()
            m_DayProxy.ForEach(AddressOf UpdateDay)
        End Sub


        ''' <summary>
        ''' Inserts e.Employee through a new facade; the sender argument is not used.
        ''' </summary>
        Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)

            Dim objEmployeeFacade As Database.EmployeeFacade = New Database.EmployeeFacade
            objEmployeeFacade.InsertEmployee(e.Employee)

        End Sub

        Public Sub RemoveEmployee(ByVal o As Employee)

            Dim objEmployeeFacade As Database.EmployeeFacade = New Database.EmployeeFacade
            objEmployeeFacade.DeleteEmployee(o.EmployeeID)

        End Sub

        ''' <summary>
        ''' Deletes each held employee by EmployeeID; the list keeps its entries afterwards.
        ''' </summary>
        Public Sub RemoveAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub

        Public Sub UpdateEmployee(ByVal o As Employee)

            Dim objEmployeeFacade As Database.EmployeeFacade = New Database.EmployeeFacade
            objEmployeeFacade.UpdateEmployee(o)

        End Sub

        Public Sub UpdateAllEmployees()
            ' Writes each held employee back in list order; one facade is created per employee.
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub


#End Region

#Region " Lazy Loaders "

        Private Sub LazyLoadStatusType()

           If m_StatusTypeID > 0 Then

                Dim objStatusTypeFacade As Database.StatusTypeFacade = New Database.StatusTypeFacade
                Dim strWhere As String = "[StatusTypeID]=" & m_StatusTypeID.ToString()
                ' The first match for "[StatusTypeID]=n" becomes the cached object; an empty
                ' result gives Nothing.
                m_StatusType = System.Linq.Enumerable.FirstOrDefault(objStatusTypeFacade.GetStatusTypeListWhere(strWhere))

            End If
        End Sub

#End Region


#Region " To String "

        Public Overrides Function ToString() As String

            ' A Nothing Name makes Name.ToString throw, so the catch returns an empty string
            ' rather than partial text.
            Try
                Dim sb As New System.Text.StringBuilder

                sb.Append("StatusID=" & Me.StatusID.ToString & "::")
                sb.Append("Blue=" & Me.Blue.ToString & "::")
                sb.Append("Green=" & Me.Green.ToString & "::")
                sb.Append("Name=" & Me.Name.ToString & "::")
                sb.Append("Red=" & Me.Red.ToString & "::")
                sb.Append("StatusTypeID=" & Me.StatusTypeID.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try

        End Function

#End Region

End Class
#End Region
End Namespace
