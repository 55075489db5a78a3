Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Collections

Namespace Common.Business
    ''' <summary>
    ''' Business object for one mobility type and the Employees that reference it. The Employees
    ''' list is reloaded from the database on every read and on every OrderEmployeesBy call.
    ''' RemoveAllEmployees and UpdateAllEmployees use only the list held at that moment.
    ''' </summary>
    <Serializable()> _
    Public Class MobilityType

        'member variables
        Private m_MobilityTypeID As Integer = -1
        ''' <summary>
        ''' A new MobilityType has ID -1 and Name "--" until they are set. With ID -1, Employees
        ''' queries "[MobilityTypeID]=-1".
        ''' </summary>
        Private m_Name As String = "--"

        Private m_EmployeeProxy As List(Of Employee) = Nothing

        'constructors
        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the MobilityType
        ''' class.
        ''' </remarks>
        Public Sub New()
            Me.InitializeClass()
            ' An empty list here makes RemoveAllEmployees and UpdateAllEmployees do nothing until
            ' Employees has been read or set.
            m_EmployeeProxy = New List(Of Employee)
        End Sub


        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the MobilityType
        ''' class using the passed values.
        ''' </remarks>
        Public Sub New(ByVal MobilityTypeID As Integer, ByVal Name As String)
            m_MobilityTypeID = MobilityTypeID
            m_Name = Name
            m_EmployeeProxy = New List(Of Employee)
        End Sub

        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the MobilityType
        ''' class using the values from a Schema.MobilityTypeRow
        ''' </remarks>
        Public Sub New(ByVal row As Schema.MobilityTypeRow)
            m_MobilityTypeID = row.MobilityTypeID
            m_Name = row.Name
            m_EmployeeProxy = New List(Of Employee)
        End Sub

        ''' <summary>
        ''' MobilityTypeID
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the MobilityTypeID field.
        ''' </remarks>
        Public Property MobilityTypeID() As Integer
            Get
                Return m_MobilityTypeID
            End Get
            Set(ByVal value As Integer)
                m_MobilityTypeID = value
            End Set
        End Property
        ''' <summary>
        ''' Name
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the Name field.
        ''' </remarks>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        ''' <summary>
        ''' Employees
        ''' </summary>
        ''' <remarks>
        ''' Gets a List(Of Employee) of related Employees.
        ''' </remarks>
        ''' <value>List(Of Employee)</value>
        ''' <returns>List(Of Employee)</returns>
        Public Property Employees() As List(Of Employee)
            Get

                ' This queries on every read, so a list given to the setter survives only until
                ' the next get. Call UpdateAllEmployees or RemoveAllEmployees before reading
                ' Employees again.
                Dim objEmployeeFacade As New Database.EmployeeFacade
                ' For MobilityTypeID 2 the criteria is "[MobilityTypeID]=2".
                Dim sCriteria As String = "[MobilityTypeID]=" + m_MobilityTypeID.ToString()

                m_EmployeeProxy = objEmployeeFacade.GetEmployeeListWhere(sCriteria)
                Return m_EmployeeProxy
            End Get
            Set(ByVal value As List(Of Employee))
                m_EmployeeProxy = value
            End Set
        End Property

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' saved to the database.
        ''' </remarks>
        Public Event Create As MobilityTypeEventHandler

        ''' <summary>
        ''' Remove
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' removed from the database.
        ''' </remarks>
        Public Event Remove As MobilityTypeEventHandler

        ''' <summary>
        ''' Edit
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' edited in the database.
        ''' </remarks>
        Public Event Edit As MobilityTypeEventHandler

        'private methods

        ''' <summary>
        ''' InitializeClass
        ''' </summary>
        ''' <remarks>
        ''' An empty method set up for any
        ''' initialization code that needs to be called.
        ''' </remarks>
        Private Sub InitializeClass()
        End Sub

        'public methods        

        ''' <summary>
        ''' OrderEmployeesBy
        ''' </summary>
        ''' <remarks>
        ''' Returns a Generic List of Employees ordered by the column name specified.
        ''' </remarks>
        ''' <returns>List(Of Employee)</returns>
        Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
            Dim objEmployeeFacade As New Database.EmployeeFacade
            Dim sCriteria As String = ""
            ' ColumnName and ASC go straight into the SQL text, so this check must come before the
            ' concatenation. Letters, digits, underscores, square brackets, dots, commas and
            ' spaces are the only characters allowed, and Nothing is treated as an empty string.
            ' ColumnName "[LastName], [FirstName]" with ASC "ASC" gives "[MobilityTypeID]=2 ORDER
            ' BY [LastName], [FirstName] ASC".
            If Not Regex.IsMatch(If(ColumnName, ""), "^[\w\[\]\., ]*$") OrElse Not Regex.IsMatch(If(ASC, ""), "^[\w\[\]\., ]*$") Then
                Throw New ArgumentException("Invalid sort expression.")
            End If
            'This allows the user to specify multiple columns to sort by
            sCriteria += "[MobilityTypeID]=" + m_MobilityTypeID.ToString() + " ORDER BY " + ColumnName + " " + ASC

            ' The sorted list replaces the held list, so later bulk updates or deletes act on it.
            m_EmployeeProxy = objEmployeeFacade.GetEmployeeListWhere(sCriteria)
            Return m_EmployeeProxy
        End Function

        ''' <summary>
        ''' Save
        ''' </summary>
        ''' <remarks>
        ''' Raises the Create Event. 
        ''' </remarks>
        Public Sub Save()
            ' With no handler attached to Create, nothing is saved. Delete and Update behave the
            ' same way.
            RaiseEvent Create(Me, New MobilityTypeEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Delete
        ''' </summary>
        ''' <remarks>
        ''' Raises the Remove Event. 
        ''' </remarks>
        Public Sub Delete()

            RaiseEvent Remove(Me, New MobilityTypeEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <remarks>
        ''' Raises the Edit Event. 
        ''' </remarks>
        Public Sub Update()

            RaiseEvent Edit(Me, New MobilityTypeEventArgs(Me))
        End Sub

        'COLLECTION RELATION METHODS


        ''' <summary>
        ''' CreateEmployee
        ''' </summary>
        ''' <remarks>
        ''' This handles the create event for 
        ''' a related Employee and inserts it into the database.
        ''' </remarks>
        Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
            ' This has the event handler signature so it can be attached to an Employee's Create
            ' event. e.Employee is inserted as it is, and its MobilityTypeID is not set here.
            Dim objEmployeeFacade As New Database.EmployeeFacade
            objEmployeeFacade.InsertEmployee(e.Employee)
        End Sub

        ''' <summary>
        ''' RemoveEmployee
        ''' </summary>
        ''' <remarks>
        ''' Deletes a related Employee from the database.
        ''' </remarks>
        Public Sub RemoveEmployee(ByVal o As Employee)
            'delete the record
            Dim objEmployeeFacade As New Database.EmployeeFacade
            ' This deletes the Employee record itself, by EmployeeID, and does not just detach it
            ' from this MobilityType.
            objEmployeeFacade.DeleteEmployee(o.EmployeeID)
        End Sub

        ''' <summary>
        ''' RemoveAllEmployees
        ''' </summary>
        ''' <remarks>
        ''' Deletes all loaded related Employees 
        ''' from the database.
        ''' </remarks>
        Public Sub RemoveAllEmployees()
            ' Deletes one Employee at a time. If one delete throws, the earlier deletes stay done
            ' and the remaining Employees are left.
            m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
        End Sub

        ''' <summary>
        ''' UpdateEmployee
        ''' </summary>
        ''' <remarks>
        ''' Saves a related Employee to the database.
        ''' </remarks>
        Public Sub UpdateEmployee(ByVal o As Employee)
            Dim objEmployeeFacade As New Database.EmployeeFacade
            objEmployeeFacade.UpdateEmployee(o)
        End Sub

        ''' <summary>
        ''' UpdateAllEmployees
        ''' </summary>
        ''' <remarks>
        ''' Saves all loaded related Employees 
        ''' to the database.
        ''' </remarks>
        Public Sub UpdateAllEmployees()
            m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
        End Sub

        ''' <summary>
        ''' ToString
        ''' </summary>
        ''' <remarks>
        ''' Returns a string that represents the MobilityType.
        ''' </remarks>
        ''' <returns>System.String</returns>
        Public Overrides Function ToString() As String
            Dim sValue As String
            ' A Name of Nothing makes Name.ToString() throw, so the result is "" as a whole. For
            ' ID 2 and Name "Remote" the result is "MobilityTypeID=2::Name=Remote::".
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("MobilityTypeID=" + MobilityTypeID.ToString() + "::")
                sb.Append("Name=" + Name.ToString() + "::")
                sValue = sb.ToString()
            Catch ex As System.Exception
                sValue = ""
            End Try
            Return sValue
        End Function

    End Class

End Namespace
